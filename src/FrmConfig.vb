' Lets the user view and edit five paths kept in InvCivConfig.ini in the startup folder. On load,
' ReadINI fills one text box per key, and each browse button replaces a box with a file or folder
' chosen in a dialog. Saving rewrites the file with the five keys first, then the carried-over
' lines. It copies the trimmed values into the path_ variables and closes the form.
Imports System.IO
Public Class FrmConfig

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub

    Public Sub ReadINI()
        Dim nome As String = Windows.Forms.Application.StartupPath & "\InvCivConfig.ini"
        Dim objFile As New StreamReader(nome)
        Dim riga As String
        ' Peek returns -1 at end of file, so every line is scanned. If a key appears twice, the
        ' later line wins.
        Do While objFile.Peek >= 0
            riga = objFile.ReadLine()
            ' IndexOf matches the key anywhere in the line, but Remove counts from position 0, so
            ' the value is only correct when the key starts the line.
            If riga.IndexOf("[ArchivioFile]") > -1 Then
                ' Each offset is the key length plus one for "=". For example,
                ' "[ArchivioFile]=C:\Dati" loses 15 characters and leaves "C:\Dati".
                txtDomande.Text = riga.Remove(0, 15)
            End If
            If riga.IndexOf("[ControlloFile]") > -1 Then
                txtContrStampa.Text = riga.Remove(0, 16)
            End If
            If riga.IndexOf("[Riallineamento]") > -1 Then
                txtRiallinea.Text = riga.Remove(0, 17)
            End If
            If riga.IndexOf("[MdbDomande]") > -1 Then
                txtDBDomande.Text = riga.Remove(0, 13)
            End If
            If riga.IndexOf("[MdbDecodifica]") > -1 Then
                txtDBdecod.Text = riga.Remove(0, 16)
            End If
        Loop
        If Not objFile Is Nothing Then
            objFile.Close()
        End If
    End Sub

    Private Sub btntxtContrStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntxtContrStampa.Click
        ' ofdFiles is shared by four buttons, so clearing FileName stops the previous pick from
        ' being offered as the default.
        ofdFiles.FileName = ""
        If ofdFiles.ShowDialog() = Windows.Forms.DialogResult.OK Then txtContrStampa.Text = ofdFiles.FileName
    End Sub

    Private Sub btnDomande_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDomande.Click
        If fdgFolders.ShowDialog() = Windows.Forms.DialogResult.OK Then txtDomande.Text = fdgFolders.SelectedPath
    End Sub

    Private Sub btnRiallinea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRiallinea.Click
        ofdFiles.FileName = ""
        If ofdFiles.ShowDialog() = Windows.Forms.DialogResult.OK Then txtRiallinea.Text = ofdFiles.FileName
    End Sub

    Private Sub btnDBDomande_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDBDomande.Click
        ofdFiles.FileName = ""
        If ofdFiles.ShowDialog() = Windows.Forms.DialogResult.OK Then txtDBDomande.Text = ofdFiles.FileName
    End Sub

    Private Sub btnDBdecod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDBdecod.Click
        ofdFiles.FileName = ""
        If ofdFiles.ShowDialog() = Windows.Forms.DialogResult.OK Then txtDBdecod.Text = ofdFiles.FileName
    End Sub

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        ' The key spellings and the "=" must match the fixed offsets in ReadINI. The certificate keys,
        ' which this form does not show, are kept as they are.
        Dim altre As String() = File.ReadAllLines(Windows.Forms.Application.StartupPath + "\InvCivConfig.ini")
        ' altre was read before this line because opening the StreamWriter truncates the file.
        Dim objWriter As New StreamWriter(Windows.Forms.Application.StartupPath + "\InvCivConfig.ini")
        objWriter.WriteLine("[ArchivioFile]=" & txtDomande.Text.Trim)
        objWriter.WriteLine("[ControlloFile]=" & txtContrStampa.Text.Trim)
        objWriter.WriteLine("[Riallineamento]=" & txtRiallinea.Text.Trim)
        objWriter.WriteLine("[MdbDomande]=" & txtDBDomande.Text.Trim)
        objWriter.WriteLine("[MdbDecodifica]=" & txtDBdecod.Text.Trim)
        ' Only lines starting with these two keys survive the rewrite; any other line in the old
        ' file is lost.
        For Each riga As String In altre
            If riga.StartsWith("[ArchivioCert]") Or riga.StartsWith("[Patronato]") Then objWriter.WriteLine(riga)
        Next
        objWriter.Close()
        ' The variables get the same trimmed text that was written to the file.
        path_ArchivioFile = txtDomande.Text.Trim
        path_ControlloFile = txtContrStampa.Text.Trim
        path_Riallineamento = txtRiallinea.Text.Trim
        path_MdbDecodifica = txtDBdecod.Text.Trim
        path_MdbDomande = txtDBDomande.Text.Trim
        MsgBox("Dati salvati con successo.", MsgBoxStyle.Information)
        Me.Close()
    End Sub

    Private Sub FrmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Running ReadINI at load makes the boxes start from the file's current contents.
        ReadINI()
    End Sub
End Class
