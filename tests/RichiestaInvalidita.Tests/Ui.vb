Imports System.Threading

' Drives the program's real forms as the program joins them: one UI thread for the whole run
' (the default instances of My.Forms belong to the thread that makes them), the program folder
' as the current folder (the INI's paths are relative to it), and the message boxes answered
' from the test thread. Under the test host, Application.StartupPath is the host's folder: the
' files the program reads from there (the INI, the certificate schema, the ANFFAS list) are
' copied to it for the run.
Friend Module Ui

    Private pump As Form
    Public ReadOnly Folder As String = IO.Path.GetDirectoryName(GetType(FrmMenu).Assembly.Location)
    Private ReadOnly StartupFiles As String() = {"InvCivConfig.ini", "CertificatoMedico.xsd", "ElencoPatologieANFFAS.pdf"}

    Private Sub Start()
        If pump IsNot Nothing Then Return
        Environment.CurrentDirectory = Folder
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
                                Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
                                Dim f As New Form()
                                Dim h As IntPtr = f.Handle
                                pump = f
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    ' The program's default form instances; read them on the UI thread, whose instances they are.
    Public ReadOnly Property Forms() As Global.RichiestaInvalidita.My.MyProject.MyForms
        Get
            Return Global.RichiestaInvalidita.My.MyProject.Forms
        End Get
    End Property

    ' Runs the action on the UI thread and waits for it; a message box left unanswered makes it
    ' fail after a minute instead of holding the run.
    Public Sub Run(ByVal action As Action)
        Finish(Begin(action), 60)
    End Sub

    Public Function Run(Of T)(ByVal f As Func(Of T)) As T
        Start()
        Dim started As IAsyncResult = pump.BeginInvoke(f)
        If Not started.AsyncWaitHandle.WaitOne(60000) Then Throw New TimeoutException("The UI action did not end.")
        Return CType(pump.EndInvoke(started), T)
    End Function

    ' Starts the action on the UI thread without waiting: for actions that open a modal window.
    Public Function Begin(ByVal action As Action) As IAsyncResult
        Start()
        Return pump.BeginInvoke(action)
    End Function

    ' Raises an event of a control or menu item as the user's gesture does, through its protected
    ' On... method, without waiting.
    Public Function Raise(ByVal target As Object, ByVal method As String, ByVal args As EventArgs) As IAsyncResult
        Return Begin(Sub() target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {args}))
    End Function

    ' Clicks the control as a user does, also on a form that is not shown: FrmMenu is never shown
    ' in the test host, whose own arguments its Load would take for the program's command line.
    Public Sub Click(ByVal control As Object)
        Finish(BeginClick(control), 60)
    End Sub

    ' Clicks it without waiting, for a click that opens a modal window.
    Public Function BeginClick(ByVal control As Object) As IAsyncResult
        Return Raise(control, "OnClick", EventArgs.Empty)
    End Function

    Public Sub Finish(ByVal started As IAsyncResult, Optional ByVal seconds As Integer = 20)
        If Not started.AsyncWaitHandle.WaitOne(seconds * 1000) Then Throw New TimeoutException("The UI action did not end.")
        pump.EndInvoke(started)
    End Sub

    ' The open form of the type, once it shows.
    Public Function WaitFor(Of T As Form)(Optional ByVal seconds As Integer = 10) As T
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do
            Dim f As T = Run(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible))
            If f IsNot Nothing Then Return f
            If Date.Now > until Then Throw New TimeoutException(GetType(T).Name & " did not open.")
            Thread.Sleep(50)
        Loop
    End Function

    ' Waits for a message box, clicks the button with the given caption (OK, Yes, No, Cancel)
    ' and returns the message's text.
    Public Function Answer(Optional ByVal button As String = "OK", Optional ByVal seconds As Integer = 10) As String
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do
            Dim text As String = Run(Function()
                                         For Each f As Form In Application.OpenForms
                                             If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
                                             Dim msg As String = CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                                             Dim b As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = button)
                                             If b Is Nothing Then Throw New InvalidOperationException("No button " & button & " on the message: " & msg)
                                             f.BeginInvoke(New Action(AddressOf b.PerformClick))
                                             Return msg
                                         Next
                                         Return Nothing
                                     End Function)
            If text IsNot Nothing Then
                Thread.Sleep(100)
                Return text
            End If
            If Date.Now > until Then Throw New TimeoutException("No message box came.")
            Thread.Sleep(50)
        Loop
    End Function

    ' Closes every form and both connections, and removes the databases and the files written,
    ' so that the next test starts on a clean program folder.
    Public Sub Reset()
        Run(Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f IsNot pump Then f.Dispose()
                Next
                gLOBALI.Cn_Decod.Close()
                gLOBALI.Cn_Domande.Close()
                gLOBALI.ModalitaFlusso = 0
                gLOBALI.Parametri = Nothing
            End Sub)
        For Each f As String In IO.Directory.GetFiles(IO.Path.Combine(Folder, "Database"), "*.mdb")
            IO.File.Delete(f)
        Next
        For Each d As String In {"Archivio", "ArchivioCert"}
            Dim p As String = IO.Path.Combine(Folder, d)
            If IO.Directory.Exists(p) Then IO.Directory.Delete(p, True)
            IO.Directory.CreateDirectory(p)
        Next
        IO.File.Copy(IO.Path.Combine(Folder, "InvCivConfig.ini.orig"), IO.Path.Combine(Folder, "InvCivConfig.ini"), True)
        For Each f As String In StartupFiles
            If IO.File.Exists(IO.Path.Combine(Folder, f)) Then IO.File.Copy(IO.Path.Combine(Folder, f), IO.Path.Combine(Application.StartupPath, f), True)
        Next
    End Sub

    ' The rows that a query on the applications database returns, its values bound to the ? in turn.
    Public Function Rows(ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
        Return Query("Domande", sql, values)
    End Function

    Public Function Query(ByVal database As String, ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
        Dim t As New DataTable()
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(Folder, "Database", database & ".mdb"))
            cn.Open()
            Using cmd As New Mono.Data.Sqlite.SqliteCommand(sql, cn)
                For Each v As Object In values
                    cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter() With {.Value = v})
                Next
                Using r As Mono.Data.Sqlite.SqliteDataReader = cmd.ExecuteReader()
                    For i As Integer = 0 To r.FieldCount - 1
                        t.Columns.Add(r.GetName(i), GetType(Object))
                    Next
                    While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        For i As Integer = 0 To r.FieldCount - 1
                            row(i) = If(r.IsDBNull(i), Nothing, CObj(CStr(r.GetValue(i).ToString())))
                        Next
                        t.Rows.Add(row)
                    End While
                End Using
            End Using
        End Using
        Return t
    End Function

End Module

' Each test starts and ends on a clean program folder.
Public MustInherit Class UiTest
    Implements IDisposable

    Public Sub New()
        Ui.Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Reset()
    End Sub
End Class
