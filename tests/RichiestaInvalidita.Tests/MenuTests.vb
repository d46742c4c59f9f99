Imports System.Diagnostics

' The menu's jobs (M1-M8) through FrmMenu. The start, the exit and the command line run the
' program itself; the other jobs click FrmMenu's buttons in the test host.
Public Class MenuTests
    Implements IDisposable

    Public Sub New()
        Ui.Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Reset()
    End Sub

    Private Shared Function Tool(ByVal name As String, ByVal arguments As String) As String
        Dim x As New Process()
        x.StartInfo = New ProcessStartInfo(name, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        x.Start()
        Dim output As String = x.StandardOutput.ReadToEnd()
        x.WaitForExit()
        Return output
    End Function

    ' Starts the program as its users do, waits for a window whose title holds the text and
    ' hands the process and the window's id to the check.
    Private Shared Sub WithProgram(ByVal arguments As String, ByVal title As String, ByVal check As Action(Of Process, String))
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", "RichiestaInvalidita.exe " & arguments) With {.WorkingDirectory = Ui.Folder, .UseShellExecute = False})
        Try
            Dim window As String = ""
            Dim until As Date = Date.Now.AddSeconds(40)
            While window = "" AndAlso Date.Now < until AndAlso Not p.HasExited
                Threading.Thread.Sleep(500)
                window = Tool("xdotool", "search --onlyvisible --name """ & title & """").Trim()
            End While
            Assert.NotEqual("", window)
            check(p, window.Split(ControlChars.Lf)(0))
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub M1_StartOpensTheMenuWithItsButtons()
        WithProgram("", "Domande di invalidit", Sub(p, w) Assert.False(p.HasExited))
        Dim menu As FrmMenu = Ui.Run(Function() Forms.FrmMenu)
        Assert.True(Ui.Run(Function() menu.btnNewDomanda.Enabled AndAlso menu.Button1.Enabled AndAlso menu.btnConfig.Enabled AndAlso menu.btnUscita.Enabled))
    End Sub

    <Fact>
    Public Sub M8_NuovaDomandaPassesTheVersionGateAndAsksForThePatronato()
        Ui.BeginClick(Ui.Run(Function() Forms.FrmMenu.btnNewDomanda))
        Assert.Contains("impostare i dati dell'ufficio del Patronato", Ui.Answer())
        Assert.NotNull(Ui.WaitFor(Of FrmPatronato)())
    End Sub

End Class
