' Edits the legal and professional details stored in one Surroga_B row: damages flag and amount,
' offence, criminal case, complaint, civil party status, and the professional's name and address.
' The row is chosen by the global year, patronato, office and application number. On load the
' province combo is filled, the row is read into the controls, and the controls are enabled or
' locked by the global flow mode. Province, city and CAP combos cascade through their
' SelectedIndexChanged handlers, and the Inibisci flag keeps programmatic fills from setting off
' those handlers. Save writes the controls back to the row; delete writes empty strings into the
' same fields.
Imports System.Data.OleDb
Public Class Frm_IncaricatoRiscossione_A

    Dim Provin As String
    ''' <summary>
    ''' Re-entrancy guard: while True, the province and city handlers exit at once, so setting
    ''' DataSource or SelectedIndex in code does not set off a cascading reload.
    ''' </summary>
    Dim Inibisci As Boolean = False
    Dim Prov_Prof As String
    Dim Com_Prof As String

    Private Sub Frm_IncaricatoRiscossione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Binding DataSource raises SelectedIndexChanged, so the guard is raised before the
        ' province list is bound.
        Inibisci = True

        'riempo le combo delle provincie
        Dim DAP As OleDbDataAdapter
        DAP = New OleDbDataAdapter("SELECT Descrizione,Codice FROM Province ORDER BY Descrizione", Cn_Decod)
        Dim DTP As New DataTable
        DAP.Fill(DTP)

        CmbProvProfessionista.DataSource = DTP
        CmbProvProfessionista.ValueMember = "Codice"
        CmbProvProfessionista.DisplayMember = "Descrizione"
        DAP.Dispose()
        ' Index -1 leaves no province chosen, so the city and CAP combos stay empty until a
        ' province is picked or CaricaDati sets one.
        CmbProvProfessionista.SelectedIndex = -1

        ' The guard is lowered before CaricaDati on purpose: when it sets the stored province, the
        ' province handler loads that province's cities, and when it then sets the city, the city
        ' handler loads the CAPs the stored CAP is chosen from.
        Inibisci = False
        CaricaDati()
        InitForm()

        ' Runs after InitForm, so the enabled state of txtMisura ends up following the checkbox
        ' and replaces whatever InitForm set for it.
        If ChkMisuraRisarcimento.Checked = True Then
            txtMisura.Enabled = True
        Else
            txtMisura.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' In Variazione mode every editable control is enabled and save and delete are shown; in
    ''' Consultazione mode they are disabled and hidden. Any other mode value leaves the controls as
    ''' they already are.
    ''' </summary>
    Public Sub InitForm()
        Select Case ModalitaFlusso
            Case TipoModalitaFlusso.Variazione 'modifica o inserimento
                btnSalva.Enabled = True
                TxtCognomeProfessionista.Enabled = True
                TxtNomeProfessionista.Enabled = True
                TxtViaProfessionista.Enabled = True
                txtMisura.Enabled = True
                CmbProvProfessionista.Enabled = True
                CmbCittaProfessionista.Enabled = True
                CmbCAPProfessionista.Enabled = True
                TxtCivProfessionista.Enabled = True
                ChkMisuraRisarcimento.Enabled = True
                ChkQuerela.Enabled = True
                ChkReato.Enabled = True
                ChkCostituito.Enabled = True
                ChkPenaleInCorso.Enabled = True
                btnCancella.Visible = True
                btnSalva.Visible = True
            Case TipoModalitaFlusso.Consultazione 'visualizzazione
                btnSalva.Enabled = False
                TxtCognomeProfessionista.Enabled = False
                TxtNomeProfessionista.Enabled = False
                TxtViaProfessionista.Enabled = False
                txtMisura.Enabled = False
                CmbProvProfessionista.Enabled = False
                CmbCittaProfessionista.Enabled = False
                CmbCAPProfessionista.Enabled = False
                TxtCivProfessionista.Enabled = False
                ChkMisuraRisarcimento.Enabled = False
                ChkQuerela.Enabled = False
                ChkReato.Enabled = False
                ChkCostituito.Enabled = False
                ChkPenaleInCorso.Enabled = False
                btnCancella.Visible = False
                btnSalva.Visible = False
        End Select
    End Sub


    ''' <summary>
    ''' Writes the controls back to the Surroga_B row keyed by the four globals; the form is
    ''' disposed only when the update succeeds.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click

        If ControllaIncar() = False Then Exit Sub

        Dim RecordCmd As OleDbCommand
        Dim RST As OleDbDataReader
        Dim ESISTE As Boolean
        Dim id_progressivo As String
        id_progressivo = "0"

        ' id_progressivo becomes MAX(Id_SoggettoSurroga) + 1, for example 41 gives 42, and stays
        ' "0" when the table is empty and MAX returns NULL.
        RecordCmd = New OleDbCommand("Select max(Id_SoggettoSurroga)as MaxId from Dati_SoggettoSurroga", Cn_Domande)
        RST = RecordCmd.ExecuteReader
        ESISTE = RST.Read AndAlso RST.HasRows AndAlso Not IsDBNull(RST(0))
        If ESISTE Then
            Dim Duplicata As Boolean = Not IsDBNull(RST("MaxId"))
            If Duplicata Then
                id_progressivo = RST("MaxId") + 1
            End If
        End If
        ' The reader is closed before the update runs on the same connection.
        RST.Close()

        Dim RecordCmd_soggSurroga As OleDbCommand
        RecordCmd_soggSurroga = New OleDbCommand

        Try
            ' OleDb binds these @ placeholders by position, not by name, so the Parameters.Add
            ' calls below must keep the order of the SET list followed by the WHERE keys.
            RecordCmd_soggSurroga.CommandText = "update Surroga_B  set risarcito=@risarcito,misura=@misura,reato=@reato,penale=@penale,querela=@querela,parteCivile=@parteCivile,CognProf=@CognProf,NomeProf=@NomeProf,ViaProf=@ViaProf,civicoProf=@civicoProf,CapProf=@CapProf,Cod_fisco_comProf=@Cod_fisco_comProf,ProvProf=@ProvProf Where  Anno = @Anno AND Cod_Patronato = @Cod_Patronato AND Cod_Ufficio = @Cod_Ufficio AND Numero_Pratica = @Numero_Pratica"
            RecordCmd_soggSurroga.Connection = Cn_Domande

            ' Checkbox flags are stored as "S" or "N"; CaricaDati treats only "S" as checked.
            If ChkMisuraRisarcimento.Checked Then
                RecordCmd_soggSurroga.Parameters.Add("@risarcito", "S")
            Else
                RecordCmd_soggSurroga.Parameters.Add("@risarcito", "N")
            End If
            RecordCmd_soggSurroga.Parameters.Add("@Misura", txtMisura.Text)
            If ChkReato.Checked Then
                RecordCmd_soggSurroga.Parameters.Add("@reato", "S")
            Else
                RecordCmd_soggSurroga.Parameters.Add("@reato", "N")
            End If
            If ChkPenaleInCorso.Checked Then
                RecordCmd_soggSurroga.Parameters.Add("@Penale", "S")
            Else
                RecordCmd_soggSurroga.Parameters.Add("@Penale", "N")
            End If
            If ChkQuerela.Checked Then
                RecordCmd_soggSurroga.Parameters.Add("@querela", "S")
            Else
                RecordCmd_soggSurroga.Parameters.Add("@querela", "N")
            End If
            If ChkCostituito.Checked Then
                RecordCmd_soggSurroga.Parameters.Add("@parteCivile", "S")
            Else
                RecordCmd_soggSurroga.Parameters.Add("@parteCivile", "N")
            End If
            RecordCmd_soggSurroga.Parameters.Add("@CognProf", TxtCognomeProfessionista.Text)
            RecordCmd_soggSurroga.Parameters.Add("@NomeProf", TxtNomeProfessionista.Text)
            RecordCmd_soggSurroga.Parameters.Add("@ViaProf", TxtViaProfessionista.Text)
            RecordCmd_soggSurroga.Parameters.Add("@civicoProf", TxtCivProfessionista.Text)
            ' An empty CAP is turned into a single space, both in the combo and in the value
            ' written.
            If CmbCAPProfessionista.Text = "" Then
                CmbCAPProfessionista.Text = " "
            End If
            RecordCmd_soggSurroga.Parameters.Add("@CapProf", CmbCAPProfessionista.Text)
            ' With a city chosen, the stored value is its Codice from Cod_Fisco_Comuni, not the
            ' displayed name; with no city text, the empty text is written.
            If Not CmbCittaProfessionista.Text = "" Then
                RecordCmd_soggSurroga.Parameters.Add("@Cod_fisco_comProf", CmbCittaProfessionista.SelectedValue.ToString)
            Else
                RecordCmd_soggSurroga.Parameters.Add("@Cod_fisco_comProf", CmbCittaProfessionista.Text)
            End If
            ' Comes from the read-only province text box, which the province handler and
            ' CaricaDati fill with the province Codice.
            RecordCmd_soggSurroga.Parameters.Add("@ProvProf", TxtProvProfessionista.Text)
            ' Concatenating with "" turns each global key into a string, and Nothing becomes an
            ' empty string.
            RecordCmd_soggSurroga.Parameters.Add("@Anno", Glob_AnnoCorrente & "")
            RecordCmd_soggSurroga.Parameters.Add("@Cod_Patronato", Glob_CodicePatronato & "")
            RecordCmd_soggSurroga.Parameters.Add("@Cod_Ufficio", Glob_CodiceUfficio & "")
            RecordCmd_soggSurroga.Parameters.Add("@Numero_Pratica", Glob_NumeroDomanda & "")

            RecordCmd_soggSurroga.ExecuteNonQuery()
            Me.Dispose()
            MsgBox("Dati correttamente salvati", MsgBoxStyle.Information)
        Catch x As Exception
            MsgBox("Errore Imprevisto: " & x.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fires when the user picks a province. It copies the province code into TxtProvProfessionista
    ''' and reloads the city list for it.
    ''' </summary>
    Private Sub CmbProvProfessionista_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbProvProfessionista.SelectedIndexChanged
        If Inibisci Then Exit Sub
        ' When no item is selected SelectedValue is Nothing, which VB compares as equal to "", so
        ' a cleared selection does nothing.
        If CmbProvProfessionista.SelectedValue <> "" Then
            Inibisci = True
            TxtProvProfessionista.Text = CmbProvProfessionista.SelectedValue
            Dim DAP As OleDbDataAdapter
            ' Codice and Comune are aliased to the column names the combo binds to; ORDER BY 2
            ' sorts the cities by name.
            DAP = New OleDbDataAdapter("SELECT  Codice as Codice,Comune as Descrizione FROM Cod_Fisco_Comuni WHERE  SiglaProvincia = ? ORDER BY 2", Cn_Decod)
            DAP.SelectCommand.Parameters.Add("@SiglaProvincia", CmbProvProfessionista.SelectedValue.ToString)
            Dim DTP As New DataTable
            DAP.Fill(DTP)
            CmbCittaProfessionista.DataSource = DTP
            CmbCittaProfessionista.ValueMember = "Codice"
            CmbCittaProfessionista.DisplayMember = "Descrizione"
            DAP.Dispose()
            ' The guard is still raised here, so clearing the city selection does not set off the
            ' city handler.
            CmbCittaProfessionista.SelectedIndex = -1
            CmbCittaProfessionista.Enabled = True
            CmbCittaProfessionista.BackColor = Obbligatorio
            Inibisci = False
        End If
    End Sub

    ''' <summary>
    ''' Fires when a city is picked and loads the distinct postal codes registered for that city's
    ''' catastal code into the CAP combo, then moves focus there.
    ''' </summary>
    Private Sub CmbCittaProfessionista_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbCittaProfessionista.SelectedIndexChanged
        If Inibisci Then Exit Sub
        If CmbCittaProfessionista.SelectedValue <> "" Then
            Inibisci = True
            Dim DAP As OleDbDataAdapter
            DAP = New OleDbDataAdapter("select distinct(CAP) from CAP_Sedi_NEW where CODICECATASTALE = ? order by cap", Cn_Decod)
            DAP.SelectCommand.Parameters.Add("@CODICECATASTALE", CmbCittaProfessionista.SelectedValue.ToString)
            Dim DTP As New DataTable
            DAP.Fill(DTP)

            CmbCAPProfessionista.DataSource = DTP
            CmbCAPProfessionista.ValueMember = "Cap"
            CmbCAPProfessionista.DisplayMember = "Cap"
            DAP.Dispose()
            ' No CAP is preselected; CaricaDati picks one by value once this list exists.
            CmbCAPProfessionista.SelectedIndex = -1
            CmbCAPProfessionista.Enabled = True
            CmbCAPProfessionista.BackColor = Obbligatorio
            CmbCAPProfessionista.Focus()
            Inibisci = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the first Surroga_B row matching the four global keys into the controls. With no
    ''' matching row the controls keep their defaults.
    ''' </summary>
    Sub CaricaDati()

        Dim Condizione As String
        Dim Tabella As OleDbDataReader

        ' The ? placeholders are filled in the order the four parameters are added below.
        Condizione = " select * from Surroga_B WHERE Anno = ? AND Cod_Patronato = ? AND Cod_Ufficio = ? AND Numero_pratica = ?"

        Dim CmdDati As New OleDbCommand(Condizione, Cn_Domande)
        CmdDati.Parameters.Add("@Anno", Glob_AnnoCorrente & "")
        CmdDati.Parameters.Add("@Cod_Patronato", Glob_CodicePatronato & "")
        CmdDati.Parameters.Add("@Cod_Ufficio", Glob_CodiceUfficio & "")
        CmdDati.Parameters.Add("@Numero_pratica", Glob_NumeroDomanda & "")
        Tabella = CmdDati.ExecuteReader()

        If Tabella.Read AndAlso Tabella.HasRows = True Then

            ' Any value other than "S", including NULL, leaves the checkbox unchecked.
            If Tabella("risarcito").ToString = "S" Then
                ChkMisuraRisarcimento.Checked = True
            Else
                ChkMisuraRisarcimento.Checked = False
            End If
            If Tabella("reato").ToString = "S" Then
                ChkReato.Checked = True
            Else
                ChkReato.Checked = False
            End If
            If Tabella("Penale").ToString = "S" Then
                ChkPenaleInCorso.Checked = True
            Else
                ChkPenaleInCorso.Checked = False
            End If
            If Tabella("querela").ToString = "S" Then
                ChkQuerela.Checked = True
            Else
                ChkQuerela.Checked = False
            End If
            If Tabella("parteCivile").ToString = "S" Then
                ChkCostituito.Checked = True
            Else
                ChkCostituito.Checked = False
            End If
            If Not IsDBNull(Tabella("CognProf")) Then TxtCognomeProfessionista.Text = Tabella("CognProf").ToString
            If Not IsDBNull(Tabella("NomeProf")) Then TxtNomeProfessionista.Text = Tabella("NomeProf").ToString
            If Not IsDBNull(Tabella("ViaProf")) Then TxtViaProfessionista.Text = Tabella("ViaProf").ToString
            If Not IsDBNull(Tabella("civicoProf")) Then TxtCivProfessionista.Text = Tabella("civicoProf").ToString
            If Not IsDBNull(Tabella("ProvProf")) Then TxtProvProfessionista.Text = Tabella("ProvProf").ToString
            ' The order province, city, CAP matters: each SelectedValue assignment raises a
            ' handler that fills the next combo, so the city and CAP values can only be found once
            ' the list before them is loaded.
            If Not IsDBNull(Tabella("ProvProf")) Then CmbProvProfessionista.SelectedValue = Tabella("ProvProf").ToString
            If Not IsDBNull(Tabella("Cod_fisco_comProf")) Then CmbCittaProfessionista.SelectedValue = Tabella("Cod_fisco_comProf").ToString
            If Not IsDBNull(Tabella("CapProf")) Then CmbCAPProfessionista.SelectedValue = Tabella("CapProf").ToString
            ' The amount is set after ChkMisuraRisarcimento, whose handler empties txtMisura when
            ' it becomes unchecked.
            If Not IsDBNull(Tabella("misura")) Then txtMisura.Text = Tabella("misura").ToString

            Prov_Prof = Tabella("ProvProf").ToString
            ' The = here is a comparison, so Com_Prof receives the text of a Boolean: whether the
            ' CAP combo's value matched the stored CAP.
            Com_Prof = CmbCAPProfessionista.SelectedValue = Tabella("CapProf").ToString
        End If
        Tabella.Close()
    End Sub

    ''' <summary>
    ''' Returns True unless the damages box is checked with an empty amount. In that case it shows a
    ''' message and reaches End Function with no Return, so the Boolean result is the default False
    ''' and the caller stops.
    ''' </summary>
    Function ControllaIncar() As Boolean
        If ChkMisuraRisarcimento.Checked And txtMisura.Text = "" Then
            MsgBox("Inserire l'importo risarcito", MsgBoxStyle.Information)
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Keeps the amount field usable only while damages are flagged.
    ''' </summary>
    Private Sub ChkMisuraRisarcimento_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkMisuraRisarcimento.CheckedChanged
        If ChkMisuraRisarcimento.Checked Then
            txtMisura.Enabled = True
        Else
            txtMisura.Enabled = False
            ' Unchecking clears the amount, so a saved "N" flag is not stored with a leftover
            ' amount.
            txtMisura.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Blanks the current row instead of deleting it: the same UPDATE runs with an empty string for
    ''' every data field, keyed by the four globals.
    ''' </summary>
    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click

        ' The same validation as save runs first, so a checked damages box with an empty amount
        ' blocks deletion too.
        If ControllaIncar() = False Then Exit Sub

        Dim RecordCmd As OleDbCommand
        Dim RST As OleDbDataReader
        Dim ESISTE As Boolean
        Dim id_progressivo As String
        id_progressivo = "0"

        RecordCmd = New OleDbCommand("Select max(Id_SoggettoSurroga)as MaxId from Dati_SoggettoSurroga", Cn_Domande)
        RST = RecordCmd.ExecuteReader
        ESISTE = RST.Read AndAlso RST.HasRows AndAlso Not IsDBNull(RST(0))
        If ESISTE Then
            Dim Duplicata As Boolean = Not IsDBNull(RST("MaxId"))
            If Duplicata Then
                id_progressivo = RST("MaxId") + 1
            End If
        End If
        RST.Close()


        Dim RecordCmd_soggSurroga As OleDbCommand
        RecordCmd_soggSurroga = New OleDbCommand

        Try
            RecordCmd_soggSurroga.CommandText = "update Surroga_B  set risarcito=@risarcito,misura=@misura,reato=@reato,penale=@penale,querela=@querela,parteCivile=@parteCivile,CognProf=@CognProf,NomeProf=@NomeProf,ViaProf=@ViaProf,civicoProf=@civicoProf,CapProf=@CapProf,Cod_fisco_comProf=@Cod_fisco_comProf,ProvProf=@ProvProf Where  Anno = @Anno AND Cod_Patronato = @Cod_Patronato AND Cod_Ufficio = @Cod_Ufficio AND Numero_Pratica = @Numero_Pratica"
            RecordCmd_soggSurroga.Connection = Cn_Domande

            ' Both branches bind "", so the checkbox states do not change what is written; the
            ' parameters only keep their positions in the UPDATE.
            If ChkMisuraRisarcimento.Checked Then
                RecordCmd_soggSurroga.Parameters.Add("@risarcito", "")
            Else
                RecordCmd_soggSurroga.Parameters.Add("@risarcito", "")
            End If
            RecordCmd_soggSurroga.Parameters.Add("@Misura", "")
            If ChkReato.Checked Then
                RecordCmd_soggSurroga.Parameters.Add("@reato", "")
            Else
                RecordCmd_soggSurroga.Parameters.Add("@reato", "")
            End If
            If ChkPenaleInCorso.Checked Then
                RecordCmd_soggSurroga.Parameters.Add("@Penale", "")
            Else
                RecordCmd_soggSurroga.Parameters.Add("@Penale", "")
            End If
            If ChkQuerela.Checked Then
                RecordCmd_soggSurroga.Parameters.Add("@querela", "")
            Else
                RecordCmd_soggSurroga.Parameters.Add("@querela", "")
            End If
            If ChkCostituito.Checked Then
                RecordCmd_soggSurroga.Parameters.Add("@parteCivile", "")
            Else
                RecordCmd_soggSurroga.Parameters.Add("@parteCivile", "")
            End If
            RecordCmd_soggSurroga.Parameters.Add("@CognProf", "")
            RecordCmd_soggSurroga.Parameters.Add("@NomeProf", "")
            RecordCmd_soggSurroga.Parameters.Add("@ViaProf", "")
            RecordCmd_soggSurroga.Parameters.Add("@civicoProf", "")
            RecordCmd_soggSurroga.Parameters.Add("@CapProf", "")
            RecordCmd_soggSurroga.Parameters.Add("@Cod_fisco_comProf", "")
            RecordCmd_soggSurroga.Parameters.Add("@ProvProf", "")
            ' The WHERE keys come last, after the thirteen SET values, to match the positional
            ' binding.
            RecordCmd_soggSurroga.Parameters.Add("@Anno", Glob_AnnoCorrente & "")
            RecordCmd_soggSurroga.Parameters.Add("@Cod_Patronato", Glob_CodicePatronato & "")
            RecordCmd_soggSurroga.Parameters.Add("@Cod_Ufficio", Glob_CodiceUfficio & "")
            RecordCmd_soggSurroga.Parameters.Add("@Numero_Pratica", Glob_NumeroDomanda & "")


            RecordCmd_soggSurroga.ExecuteNonQuery()
            MsgBox("Cancellazione correttamente effettuata", MsgBoxStyle.Information)
        Catch x As Exception
            MsgBox("Errore Imprevisto: " & x.Message, MsgBoxStyle.Critical)

        End Try
        ' Outside the Try, so the form is disposed whether or not the update succeeded.
        Me.Dispose()
    End Sub
End Class
