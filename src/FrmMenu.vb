' Main menu form that reads path settings from an INI file beside the executable and launches the
' rest of the program: the entry and certificate forms, the configuration dialog, and external
' check and realignment programs. ReadINI fills shared path variables that the other handlers use,
' so it runs at load and again before a new entry starts. When command-line arguments are present,
' the load handler disables the menu buttons and opens the certificate form if the first
' ';'-separated value is CERT, otherwise the entry form.
Imports System.Data.OleDb

Public Class FrmMenu


  Private Sub btnPatronati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPatronati.Click
    Dim shellApp As Object
    ' Going through the Windows Shell COM object lets the system's default handler, usually the
    ' browser, open the address.
    shellApp = CreateObject("shell.application")
    shellApp.open("http://www.inps.it/servizi/patronati/main.htm")
  End Sub

  Private Sub btnNewDomanda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewDomanda.Click
    Dim VersioneAtt As String, VersioneEse As String
    VersioneEse = My.Application.Info.Version.ToString
    '** READINI
    ReadINI()
    '** Apro la Connessione al DB Decodifica
    CheckConnessione()
    '** Prendo la versione dell'eseguibile
    Dim cmd As New OleDbCommand("select Decodifica from Versione", Cn_Decod)
    ' The version table is expected on Cn_Decod, which CheckConnessione prepares just above.
    Using reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
    reader.Read()
    VersioneAtt = reader.Item("Decodifica").ToString
    '** Se le versioni non corrispondono blocco l'utente
    If VersioneAtt.Trim <> VersioneEse.Trim Then
      MsgBox("Impossibile procedere all acquisizione della domanda, in quanto la versione dell eseguibile non è aggiornata.", MsgBoxStyle.Critical)
    Else
      reader.Close()
      ' The entry form opens non-modally, so the menu only minimizes and stays alive behind it.
      FrmAcquisizioneMain.Show()
      Me.WindowState = FormWindowState.Minimized
    End If
    End Using
  End Sub

  Private Sub btnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfig.Click
    FrmConfig.ShowDialog()
  End Sub

  Private Sub btnUscita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUscita.Click
    ' Both shared connections are closed before End ends the process at once, without the usual
    ' form closing events.
    Cn_Decod.Close()
    Cn_Domande.Close()
    End
  End Sub

  Private Sub btnChkDomanda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChkDomanda.Click
    ' The path comes from the ControlloFile entry of the INI file, which ReadINI loads.
    If System.IO.File.Exists(path_ControlloFile) Then
      Shell(path_ControlloFile, AppWinStyle.NormalFocus)
    Else
      MsgBox("Inpossibile trovare il file. Verificare nel pannello di configurazione che il percorso del programma di controllo sia corretto.", MsgBoxStyle.Critical)
    End If
  End Sub

  Private Sub FrmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    '** Leggo dal file INI
    ReadINI()
    '** Leggo parametri passati da linea di comando
    If ((Command()) <> "") Then
      btnChkDomanda.Enabled = False
      Button1.Enabled = False
      btnConfig.Enabled = False
      btnNewDomanda.Enabled = False
      btnRiallineaDB.Enabled = False
      '** Estraggo la pagina passata
      Parametri = Command.ToString.Replace("""", "").Split(";"c)
      If Not Parametri Is Nothing AndAlso Parametri(0).Trim = "CERT" Then
        '** Apro la Form certificati medici
        Me.WindowState = FormWindowState.Minimized
        FrmCert_AcquisizioneMain.Show()
        FrmCert_AcquisizioneMain.WindowState = FormWindowState.Normal

      Else
        '** Apro la Form domande normali
        Me.WindowState = FormWindowState.Minimized
        FrmAcquisizioneMain.Show()
        FrmAcquisizioneMain.WindowState = FormWindowState.Normal
      End If
    End If
  End Sub
  '***
  '*** Routine Lettura File INI
  '***
  Public Sub ReadINI()
    Dim strLine As String, StringaErrore As String
    Try

      ' The settings file is looked up only in the executable's startup folder.
      Dim strFileName As String = Application.StartupPath & "\InvCivConfig.ini"
      Using objReader As New System.IO.StreamReader(strFileName)
      Do While objReader.Peek() >= 0
        ''Legge Riga Per Riga
        strLine = objReader.ReadLine()
        '***
        ''*** Imposto variabili
        If strLine.IndexOf("[ArchivioFile]") > -1 Then path_ArchivioFile = strLine.Remove(0, 15)
        If strLine.IndexOf("[ControlloFile]") > -1 Then path_ControlloFile = strLine.Remove(0, 16)
        If strLine.IndexOf("[Riallineamento]") > -1 Then path_Riallineamento = strLine.Remove(0, 17)
        If strLine.IndexOf("[MdbDomande]") > -1 Then path_MdbDomande = strLine.Remove(0, 13)
        If strLine.IndexOf("[MdbDecodifica]") > -1 Then path_MdbDecodifica = strLine.Remove(0, 16)
      Loop
      If Not objReader Is Nothing Then objReader.Close()
      End Using
      ' Every path still empty after the scan is added to the message list, and the user may then
      ' open the configuration dialog directly.
      StringaErrore = ""
      If path_ArchivioFile = "" Then StringaErrore = StringaErrore & vbCrLf & " - Archivio File"
      If path_ControlloFile = "" Then StringaErrore = StringaErrore & vbCrLf & " - Programma Controllo File"
      If path_Riallineamento = "" Then StringaErrore = StringaErrore & vbCrLf & " - Riallineamento DB"
      If path_MdbDomande = "" Then StringaErrore = StringaErrore & vbCrLf & " - File Archivio Domande"
      If path_MdbDecodifica = "" Then StringaErrore = StringaErrore & vbCrLf & " - File Archivio Decodifica"
      If StringaErrore.Trim <> "" Then
        If MsgBox("Riscontrati errori nella configurazione per i seguenti punti:" & StringaErrore & vbCrLf & "Aprire il pannello relativo?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
          FrmConfig.ShowDialog()
        End If
      End If
    Catch ex As Exception
    End Try
  End Sub


  Private Sub btnRiallineaDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRiallineaDB.Click
    Shell(path_Riallineamento, AppWinStyle.NormalFocus)
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    ' This opens the certificate form without the version check that guards the regular entry
    ' form.
    FrmCert_AcquisizioneMain.Show()

  End Sub
End Class
