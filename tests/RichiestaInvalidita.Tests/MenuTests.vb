Imports System.Diagnostics

' The menu's jobs (M1-M8) through FrmMenu. The start, the exit and the command line run the
' program itself; the other jobs click FrmMenu's buttons in the test host.
Public Class MenuTests
    Inherits UiTest

    ''' <summary>
    ''' Runs an external command without the shell so its standard output can be redirected. It
    ''' reads all of the output before waiting for exit, because waiting first could block if the
    ''' child fills the pipe. Exit code and standard error are ignored.
    ''' </summary>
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
        ' The executable is started through mono with Ui.Folder as the working directory, so it
        ' finds its INI and database files relative to that folder.
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", "RichiestaInvalidita.exe " & arguments) With {.WorkingDirectory = Ui.Folder, .UseShellExecute = False})
        Try
            Dim window As String = ""
            ' Polls every half second for up to 40 seconds and stops early if the program has
            ' exited. xdotool prints one id per line for each visible window whose name holds the
            ' title, so an empty result keeps the loop going.
            Dim until As Date = Date.Now.AddSeconds(40)
            While window = "" AndAlso Date.Now < until AndAlso Not p.HasExited
                Threading.Thread.Sleep(500)
                window = Tool("xdotool", "search --onlyvisible --name """ & title & """").Trim()
            End While
            ' An empty id here means the loop ended on the timeout or on the program's exit, so
            ' the test fails before the check is called.
            Assert.NotEqual("", window)
            ' When several windows match, the last id printed is the one passed on; for the output
            ' "123\n456" the check gets "456".
            check(p, window.Split(ControlChars.Lf).Last())
        Finally
            ' The Finally kills the program even when the assertion or the check throws, so no
            ' running instance is left behind for the next test.
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub M1_StartOpensTheMenu()
        WithProgram("", "Domande di invalidit", Sub(p, w) Assert.False(p.HasExited))
    End Sub

    <Fact>
    Public Sub M2_ConfigureShowsAndSavesThePaths()
        Ui.BeginClick(Ui.Run(Function() Forms.FrmMenu.btnConfig))
        Dim config As FrmConfig = Ui.WaitFor(Of FrmConfig)()
        Assert.Equal("Database\Domande.mdb", Ui.Run(Function() config.txtDBDomande.Text))
        Assert.Equal("./ControlloFile.exe", Ui.Run(Function() config.txtContrStampa.Text))
        Ui.Run(Sub() config.txtDomande.Text = "Archivio2")
        Ui.BeginClick(config.btnSalva)
        Assert.Equal("Dati salvati con successo.", Ui.Answer())
        ' The saved INI must use the [Key]=value form, hold the changed archive folder and keep
        ' the keys that were not edited. The last assertion shows the save also updates
        ' gLOBALI.path_ArchivioFile in memory.
        Dim ini As String = IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "InvCivConfig.ini"))
        Assert.Contains("[ArchivioFile]=Archivio2", ini)
        Assert.Contains("[MdbDecodifica]=Database\Decodifica.mdb", ini)
        Assert.Contains("[ArchivioCert]=ArchivioCert", ini)
        Assert.Contains("[Patronato]=4", ini)
        Assert.Equal("Archivio2", Ui.Run(Function() gLOBALI.path_ArchivioFile))
    End Sub

    <Fact>
    Public Sub M3_PatronatiWebSiteGoesToTheShell()
        Dim said As New IO.StringWriter()
        Dim before As IO.TextWriter = Console.Out
        ' Console output is captured only while the button runs, and the Finally restores the real
        ' writer even if the click throws.
        Console.SetOut(said)
        Try
            Ui.Click(Ui.Run(Function() Forms.FrmMenu.btnPatronati))
        Finally
            Console.SetOut(before)
        End Try
        Assert.Contains("Shell.Application: apertura di http://www.inps.it/servizi/patronati/main.htm", said.ToString())
    End Sub

    ' The menu's button starts the program that the INI names; its stand-in leaves its word in
    ' a log beside it.
    <Theory>
    <InlineData("btnChkDomanda", "ControlloFile.log", "nessun file indicato")>
    <InlineData("btnRiallineaDB", "Riallineamento.log", "programma sostitutivo avviato")>
    Public Sub M4_M5_CheckAndRealignButtonsStartTheirPrograms(ByVal button As String, ByVal log As String, ByVal said As String)
        ' The old log is deleted first, so only a log written after this click can end the wait
        ' below.
        Dim path As String = IO.Path.Combine(Ui.Folder, log)
        IO.File.Delete(path)
        ' ReadINI is run before the click so the program paths come from the INI, not from a value
        ' such as the missing file set in M4_CheckButtonWithoutTheProgramSaysSo.
        Ui.Run(Sub() Forms.FrmMenu.ReadINI())
        ' Find with searchAllChildren True looks through nested containers, so one theory covers
        ' both buttons by name. An unknown name fails on index 0.
        Ui.Click(Ui.Run(Function() CType(Forms.FrmMenu.Controls.Find(button, True)(0), Button)))
        Dim until As Date = Date.Now.AddSeconds(20)
        ' Waits up to 20 seconds for the started program to write its log. If the log never
        ' appears, ReadAllText throws instead of the assertion failing.
        While Not IO.File.Exists(path) AndAlso Date.Now < until
            Threading.Thread.Sleep(200)
        End While
        Assert.Contains(said, IO.File.ReadAllText(path))
    End Sub

    <Fact>
    Public Sub M4_CheckButtonWithoutTheProgramSaysSo()
        ' Pointing the path at a file that does not exist must make the button report that the
        ' file cannot be found, rather than start anything.
        Ui.Run(Sub() gLOBALI.path_ControlloFile = "Manca.exe")
        Ui.BeginClick(Ui.Run(Function() Forms.FrmMenu.btnChkDomanda))
        Assert.StartsWith("Inpossibile trovare il file.", Ui.Answer())
    End Sub

    <Fact>
    Public Sub M6_EsciEndsTheProgram()
        WithProgram("", "Domande di invalidit", Sub(p, w)
                                                      ' The geometry is read only so that the window's
                                                      ' size appears in the failure message if the click
                                                      ' misses.
                                                      Dim geometry As String = Tool("xdotool", "getwindowgeometry " & w)
                                                      ' Esci is the last button of the menu, at the bottom of the window.
                                                      Tool("xdotool", "mousemove --window " & w & " 260 555 click 1")
                                                      Assert.True(p.WaitForExit(15000), "the program did not end: " & geometry)
                                                  End Sub)
    End Sub

    <Theory>
    <InlineData("""001;UFF1""", "MENU GENERALE")>
    <InlineData("CERT", "Acquisizione Certificato Medico")>
    Public Sub M7_CommandLineOpensTheList(ByVal arguments As String, ByVal title As String)
        ' The quotes around 001;UFF1 keep it a single argument. Each argument must open a window
        ' with its own title while the program keeps running.
        WithProgram(arguments, title, Sub(p, w) Assert.False(p.HasExited))
    End Sub

    ' "PAT;UFF" as FrmMenu_Load splits it: the list offers that office alone.
    <Fact>
    Public Sub CommandLineOfficeIsTheOnlyOneListed()
        Ui.Run(Sub()
                   Forms.FrmMenu.ReadINI()
                   gLOBALI.CheckConnessione()
               End Sub)
        ' Two offices are inserted under the same code, so a list holding one entry shows that the
        ' other office was filtered out.
        For Each ufficio As String In {"UFF1", "UFF2"}
            Ui.Rows("insert into dati_patronato (cod_patronato, cod_ufficio, nome_patrass, data_acquisizione) values (?, ?, ?, ?)", "001", ufficio, "PATRONATO INCA", "2024-01-01 10:00:00")
        Next
        Ui.Run(Sub()
                   ' Parametri is set to what splitting "001;UFF1" on ';' gives, {"001", "UFF1"},
                   ' and the list form is shown directly rather than through the menu.
                   gLOBALI.Parametri = "001;UFF1".Split(";"c)
                   Forms.FrmAcquisizioneMain.Show()
               End Sub)
        Dim list As FrmAcquisizioneMain = Ui.WaitFor(Of FrmAcquisizioneMain)()
        ' Both values are read in one call and compared as strings: one item in cboUfficio and
        ' UFF1 in txtUfficio.
        Assert.Equal({"1", "UFF1"}, Ui.Run(Function() {list.cboUfficio.Items.Count.ToString, list.txtUfficio.Text}))
    End Sub

    <Fact>
    Public Sub M8_AnotherVersionStopsNuovaDomanda()
        Ui.Run(Sub()
                   Forms.FrmMenu.ReadINI()
                   gLOBALI.CheckConnessione()
               End Sub)
        ' Changing the version stored in the Versione table must make Nuova domanda refuse, and no
        ' acquisition form may then be open.
        Ui.Query("Decodifica", "update Versione set Decodifica = ?", "0.9.0.0")
        Ui.BeginClick(Ui.Run(Function() Forms.FrmMenu.btnNewDomanda))
        Assert.StartsWith("Impossibile procedere all acquisizione della domanda", Ui.Answer())
        Assert.False(Ui.Run(Function() Application.OpenForms.OfType(Of FrmAcquisizioneMain)().Any()))
    End Sub

End Class
