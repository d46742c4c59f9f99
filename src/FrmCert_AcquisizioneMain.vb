' Lists medical certificates from the applications database and starts new, edit, view, delete and
' XML-export actions on them, handing the chosen certificate to other forms through shared global
' variables. On load it reads the INI file for database paths and the agency code, checks the
' connection, and refuses to run when the decoding database records a different version from the
' executable. Each action sets Glob_Modifica, ModalitaFlusso, Glob_TipoCertificato and
' Glob_NumeroCertificato before opening the data-entry form, because that form reads them when it
' starts. After opening it, this form minimizes itself.
Imports System.IO
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Public Class FrmCert_AcquisizioneMain

    ''' <summary>
    ''' Although named btnSalva_Click, this handles btnNuovo: it starts an empty standard
    ''' certificate (type 1) in Variazione mode, always through FrmCert_Anagrafica whatever the
    ''' agency code.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNuovo.Click
        Glob_Intrasportabilità = False
        Glob_Modifica = False
        ModalitaFlusso = TipoModalitaFlusso.Variazione
        Glob_TipoCertificato = 1
        Glob_NumeroCertificato = ""
        FrmCert_Anagrafica.Show()
        Me.WindowState = FormWindowState.Minimized

    End Sub

    ''' <summary>
    ''' Starts an empty type 2 certificate with the Intrasportabilità flag set. Agency code 4 or 5
    ''' opens FrmCert_Anagrafica and code 2 opens FrmCert_Anagrafica_Med; with any other code no
    ''' form opens, but this form still minimizes.
    ''' </summary>
    Private Sub btnNuovo_Int_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNuovo_Int.Click
        Glob_Intrasportabilità = True
        Glob_Modifica = False
        ModalitaFlusso = TipoModalitaFlusso.Variazione
        Glob_TipoCertificato = 2
        Glob_NumeroCertificato = ""
        Select Case Glob_CertPatronato

            Case 4, 5
                FrmCert_Anagrafica.Show()
            Case 2
                FrmCert_Anagrafica_Med.Show()

        End Select
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Public Function InitForm()
        Dim VersDb As String
        Dim VersExe As String = My.Application.Info.Version.ToString
        CheckConnessione()
        Dim ck As OleDbCommand
        ck = New OleDbCommand("select Decodifica_Cert_Medico from Versione", Cn_Decod)
        Dim L_dtr As OleDbDataReader

        L_dtr = ck.ExecuteReader
        L_dtr.Read()
        VersDb = L_dtr.Item("Decodifica_Cert_Medico").ToString
        L_dtr.Close()
        If VersDb.Trim <> VersExe.Trim Then
            MsgBox("Impossibile procedere all' acquisizione del certificato medico, in quanto la versione dell eseguibile non è aggiornata.", MsgBoxStyle.Critical)
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Toggling the filter enables its group box and always clears the text, so a hidden stale
    ''' value cannot reach the search.
    ''' </summary>
    Private Sub chkCogMed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCogMed.CheckedChanged
        gbxCognomeMed.Enabled = chkCogMed.Checked
        txtCogMed.Text = ""
    End Sub
    Private Sub chkcogPaz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcogPaz.CheckedChanged
        gbxCognomePaz.Enabled = chkcogPaz.Checked
        txtCogPaz.Text = ""
    End Sub

    ''' <summary>
    ''' Builds the filter onto "where 1=1" so each optional clause can start with " and ".
    ''' </summary>
    Private Sub btnCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerca.Click
        Dim strCognomeMed As String
        Dim strCognomePaziente As String

        If chkCogMed.Checked Then
            strCognomeMed = " and ( CognomeMed like ? )"
        Else
            strCognomeMed = ""
        End If

        If chkcogPaz.Checked Then
            strCognomePaziente = " and ( CognomeSog like ? )"
        Else
            strCognomePaziente = ""
        End If

        Dim c As OleDbDataAdapter
        c = New OleDbDataAdapter("select idcertificato, CognomeMed as [Medico], CognomeSog as [Paziente]  ,  DataAcquisizione, Luogo  from cert_certificato where 1=1 " & strCognomeMed & strCognomePaziente, Cn_Domande)
        ' OleDb placeholders are positional, so the values must be added in the same order as the
        ' clauses, doctor before patient. With " Ross " typed, the value becomes "%Ross%", which
        ' matches "Rossi".
        If chkCogMed.Checked Then c.SelectCommand.Parameters.AddWithValue("@CognomeMed", "%" & txtCogMed.Text.Trim & "%")
        If chkcogPaz.Checked Then c.SelectCommand.Parameters.AddWithValue("@CognomeSog", "%" & txtCogPaz.Text.Trim & "%")

        Dim L_tmp As DataTable = New DataTable

        c.Fill(L_tmp)
        dgwDomande.DataSource = L_tmp

        ' The header indexes follow the column order of the SELECT above.
        dgwDomande.Columns(0).HeaderText = "ID Certificato"
        dgwDomande.Columns(1).HeaderText = "Medico"

        dgwDomande.Columns(2).HeaderText = "Paziente"
        dgwDomande.Columns(3).HeaderText = "Data Acquisizione"
        dgwDomande.Columns(4).HeaderText = "Luogo"
        c.Dispose()
    End Sub

    ''' <summary>
    ''' ReadINI runs first so that the database paths exist before CheckConnessione. The Try block
    ''' runs when the connection fails, or when it succeeds and InitForm returns True. Otherwise the
    ''' form closes.
    ''' </summary>
    Private Sub FrmCert_AcquisizioneMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadINI()
        If Not CheckConnessione() OrElse InitForm() Then
            Try
                ' On a failed connection, the user sets the paths in FrmConfig and the connection
                ' is tried again. Then a version mismatch closes the form.
                If Not CheckConnessione() Then
                    MsgBox("Impossibile connettersi al DataBase! Configurare i percorsi di sistema.", MsgBoxStyle.Critical)
                    FrmConfig.ShowDialog()
                    CheckConnessione()
                End If
                If Not InitForm() Then Me.Close()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each known tag sets its value from the rest of the line, after the tag's length plus one
    ''' separator character is dropped. For example, "[Patronato]" has 11 characters, so Remove(0,
    ''' 12) keeps what follows, trimmed and upper-cased. The tag is expected at the start of the
    ''' line.
    ''' </summary>
    Sub ReadINI()
        Dim t As String
        Dim strErr As String
        Dim f As StreamReader = Nothing
        Try
            Dim strPath As String
            strPath = My.Application.Info.DirectoryPath & "\InvCivConfig.ini"
            f = New StreamReader(strPath)
            Do While f.Peek() >= 0
                t = f.ReadLine()
                If t.IndexOf("[MdbDomande]") > -1 Then
                    path_MdbDomande = t.Remove(0, 13)
                End If
                If t.IndexOf("[MdbDecodifica]") > -1 Then
                    path_MdbDecodifica = t.Remove(0, 16)
                End If
                If t.IndexOf("[ArchivioCert]") > -1 Then
                    path_ArchivioCertificati = t.Remove(0, 15)
                End If
                If t.IndexOf("[Patronato]") > -1 Then
                    Glob_CertPatronato = t.Remove(0, 12).Trim.ToUpper
                End If
            Loop
            If Not f Is Nothing Then : f.Close() : End If

            ' Only the three paths are checked here; an empty agency code is not reported.
            strErr = ""
            If path_MdbDomande = "" Then strErr += vbCrLf & " - File Archivio Domande"
            If path_MdbDecodifica = "" Then strErr += vbCrLf & " - File Archivio Decodifica"
            If path_ArchivioCertificati = "" Then strErr += vbCrLf & " - Archivio Certificati"
            If strErr.Trim <> "" Then
                If MsgBox("Riscontrati errori nella configurazione per i seguenti punti:" & strErr & vbCrLf & "Aprire il pannello relativo?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    FrmConfig.ShowDialog()
                End If
            End If
        Catch ex As Exception
            If Not f Is Nothing Then f.Close()
            If MsgBox("Errore nella lettura della configurazione: " & ex.Message & vbCrLf & "Aprire il pannello relativo?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                FrmConfig.ShowDialog()
            End If
        End Try

    End Sub


    Private Sub dgwDomande_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgwDomande.CellMouseClick

    End Sub

    ''' <summary>
    ''' Asks for confirmation once for each selected row. Each confirmed row is deleted from
    ''' Cert_Certificato by the ID in column 0 and then removed from the grid.
    ''' </summary>
    Private Sub MnuElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuElimina.Click
        Dim r As DataGridViewRow
        Dim Id_Doc As String
        For Each r In dgwDomande.SelectedRows
            Id_Doc = r.Cells(0).Value.ToString

            If MsgBox("Il Certificato verrà eliminato definitivamente. Proseguire con l'operazione?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim lCmd As New OleDbCommand
                lCmd.Connection = Cn_Domande
                lCmd.CommandText = "delete * from  Cert_Certificato  where  IDCertificato = ? "
                lCmd.Parameters.AddWithValue("@IDCertificato", r.Cells(0).Value)
                lCmd.ExecuteNonQuery()
                dgwDomande.Rows.RemoveAt(r.Index)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Variazione mode with Glob_Modifica True makes the entry form load the existing certificate
    ''' for editing. Each selected row in turn sets Glob_NumeroCertificato and shows the form for
    ''' the agency code.
    ''' </summary>
    Private Sub mnuModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModifica.Click
        Dim r As DataGridViewRow
        ModalitaFlusso = TipoModalitaFlusso.Variazione
        Glob_Modifica = True

        For Each r In dgwDomande.SelectedRows
            Glob_NumeroCertificato = r.Cells(0).Value.ToString
            Select Case Glob_CertPatronato

                Case 4, 5
                    FrmCert_Anagrafica.Show()

                Case 2

                    FrmCert_Anagrafica_Med.Show()
                    FrmCert_Anagrafica_Med.btnNext.Enabled = True
            End Select

            FrmCert_Anagrafica.btnNext.Enabled = True
            Me.WindowState = FormWindowState.Minimized
        Next

    End Sub

    ''' <summary>
    ''' Same routing as the edit menu, but in Consultazione mode with Glob_Modifica False, so the
    ''' certificate opens for viewing.
    ''' </summary>
    Private Sub MnuVisualizza_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuVisualizza.Click
        Dim r As DataGridViewRow
        ModalitaFlusso = TipoModalitaFlusso.Consultazione
        Glob_Modifica = False
        For Each r In dgwDomande.SelectedRows
            Glob_NumeroCertificato = r.Cells(0).Value.ToString
            Select Case Glob_CertPatronato

                Case 4, 5
                    FrmCert_Anagrafica.Show()

                Case 2
                    FrmCert_Anagrafica_Med.Show()
                    FrmCert_Anagrafica_Med.btnNext.Enabled = True

            End Select
            FrmCert_Anagrafica.btnNext.Enabled = True
            Me.WindowState = FormWindowState.Minimized
        Next
    End Sub

    ''' <summary>
    ''' Returns True when the reader yields at least one row for the given ID. The Finally block
    ''' closes the reader even on the Return paths.
    ''' </summary>
    Public Function CertificatoEsistente(ByVal ID_Certificato As String) As Boolean
        Dim ck As OleDbCommand
        ck = New OleDbCommand("select * from Cert_Certificato where IDCertificato = " & ID_Certificato & " ", Cn_Domande)
        Dim L_dtr As OleDbDataReader

        L_dtr = ck.ExecuteReader

        Try
            If L_dtr.Read Then
                If L_dtr.HasRows Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Finally
            L_dtr.Close()
        End Try
    End Function

    Private Sub GeneraXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneraXMLToolStripMenuItem.Click

        ' Afterwards Glob_NumeroCertificato holds the ID of the last row that SelectedRows
        ' returns.
        For Each r As DataGridViewRow In dgwDomande.SelectedRows
            Glob_NumeroCertificato = r.Cells(0).Value.ToString

        Next

        For Each r As DataGridViewRow In dgwDomande.SelectedRows
            ' Column 3 is DataAcquisizione. A row with an empty acquisition date is refused with a
            ' message instead of being exported.
            If r.Cells(3).Value.ToString <> "" Then
                ' Fine stored both accompaniment answers, and the certificate screen reloads them
                ' as answered; the file takes them as reopening and Fine would.
                Glob_Deambulazione = True
                Glob_Assistenza = True
                CreaXML.GeneraXMLCertMed(Glob_NumeroCertificato)
            Else
                MsgBox("Attenzione! E' obbligatorio inserire i dati del certificato medico", MsgBoxStyle.Critical)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Opened modeless here, unlike the configuration calls during loading, which wait for the
    ''' dialog to close.
    ''' </summary>
    Private Sub btnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfig.Click
        FrmConfig.Show()
    End Sub

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        FrmAbout.ShowDialog()
    End Sub

    Private Sub dgwDomande_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgwDomande.CellContentClick

    End Sub
End Class
