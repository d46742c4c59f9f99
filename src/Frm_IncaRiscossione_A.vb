' Edits the surroga record for the current application: one row of Surroga_A, keyed by the global
' year, office, patronato and application number, holding the professional's name, address and S/N
' flags. Load binds the province list, CaricaDati fills the controls from the row, and InitForm
' then locks or unlocks them by ModalitaFlusso. Province, city and CAP combos cascade: each
' selection reloads the next list from Cn_Decod, and the Inibisci flag stops one rebinding from
' firing the next handler. Save and clear both run validation, then an UPDATE on Cn_Domande, and
' dispose the form.
Imports System.Data.OleDb
Public Class Frm_IncaRiscossione_A
    Dim Provin As String
    ''' <summary>
    ''' While True, both cascade handlers exit at once, so setting a DataSource or SelectedIndex in
    ''' code does not reload the dependent list.
    ''' </summary>
    Dim Inibisci As Boolean = False
    ''' <summary>
    ''' Set from the ProvProf column when CaricaDati finds a row; left empty otherwise.
    ''' </summary>
    Dim Prov_Prof As String
    Dim Com_Prof As String
    ''' <summary>
    ''' The order matters: provinces must be bound before CaricaDati picks the saved province by
    ''' SelectedValue, and InitForm must run after CaricaDati because loading the checkbox fires its
    ''' CheckedChanged handler, which enables txtMisura.
    ''' </summary>
    Private Sub Frm_IncaRiscossione_A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Inibisci = True
        ' Codice is the value later written to ProvProf and passed as SiglaProvincia when cities
        ' are loaded; Descrizione is only shown.
        Dim daProv_Prof As New OleDbDataAdapter("SELECT Descrizione,Codice FROM Province ORDER BY Descrizione", Cn_Decod)
        Dim dtProv_Prof As New DataTable
        daProv_Prof.Fill(dtProv_Prof)
        Me.CmbProvProfessionista.DataSource = dtProv_Prof
        Me.CmbProvProfessionista.ValueMember = "Codice"
        Me.CmbProvProfessionista.DisplayMember = "Descrizione"
        daProv_Prof.Dispose()
        ' With no province selected, the city and CAP combos stay empty until the user or
        ' CaricaDati picks one.
        Me.CmbProvProfessionista.SelectedIndex = -1
        Inibisci = False
        Call CaricaDati()
        Call InitForm()

        ' This runs after InitForm, which in mode 0 enables txtMisura unconditionally. The
        ' checkbox loaded by CaricaDati then decides the final state, except in mode 1 where it
        ' stays locked.
        If Me.ChkMisuraRisarcimento.Checked = True AndAlso ModalitaFlusso <> TipoModalitaFlusso.Consultazione Then
            Me.txtMisura.Enabled = True
        Else
            Me.txtMisura.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Only the two listed modes change anything. Any other ModalitaFlusso value leaves every
    ''' control as the designer set it. Variazione unlocks all inputs and shows both action buttons,
    ''' while Consultazione locks them and hides the buttons.
    ''' </summary>
    Public Sub InitForm()
        Select Case ModalitaFlusso
            Case TipoModalitaFlusso.Variazione  'gestione
                btnSalva.Enabled = True
                Me.TxtCognomeProfessionista.Enabled = True
                Me.TxtNomeProfessionista.Enabled = True
                Me.TxtViaProfessionista.Enabled = True
                Me.txtMisura.Enabled = True
                Me.CmbProvProfessionista.Enabled = True
                Me.CmbCittaProfessionista.Enabled = True
                Me.CmbCAPProfessionista.Enabled = True
                Me.TxtCivProfessionista.Enabled = True
                Me.ChkMisuraRisarcimento.Enabled = True
                Me.ChkQuerela.Enabled = True
                Me.ChkReato.Enabled = True
                Me.ChkCostituito.Enabled = True
                Me.ChkPenaleInCorso.Enabled = True
                Me.btnCancella.Visible = True
                Me.btnSalva.Visible = True
            Case TipoModalitaFlusso.Consultazione  'invio
                btnSalva.Enabled = False
                Me.TxtCognomeProfessionista.Enabled = False
                Me.TxtNomeProfessionista.Enabled = False
                Me.TxtViaProfessionista.Enabled = False
                Me.txtMisura.Enabled = False
                Me.CmbProvProfessionista.Enabled = False
                Me.CmbCittaProfessionista.Enabled = False
                Me.CmbCAPProfessionista.Enabled = False
                Me.TxtCivProfessionista.Enabled = False
                Me.ChkMisuraRisarcimento.Enabled = False
                Me.ChkQuerela.Enabled = False
                Me.ChkReato.Enabled = False
                Me.ChkCostituito.Enabled = False
                Me.ChkPenaleInCorso.Enabled = False
                Me.btnCancella.Visible = False
                Me.btnSalva.Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Saves the form into the existing Surroga_A row. It runs no INSERT, so if no row matches the
    ''' key, ExecuteNonQuery changes nothing and the success message still appears.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click


        Dim comSurroga As OleDbCommand
        ' ControllaIncar has already shown its own message when it returns False.
        If Not ControllaIncar() Then Exit Sub
        Dim appo As String = "0"


        ' Reads the highest Id_SoggettoSurroga and keeps the next value in appo, as a string. For
        ' example, a max of 41 gives "42", and an empty table (NULL max) leaves "0".
        Dim Rs As OleDbDataReader = New OleDbCommand("Select max(Id_SoggettoSurroga)as MaxId from Dati_SoggettoSurroga", Cn_Domande).ExecuteReader
        If Rs.Read() AndAlso Rs.HasRows Then
            If Not IsDBNull(Rs(0)) Then
                If Not IsDBNull(Rs("MaxId")) Then
                    appo = Rs("MaxId") + 1
                End If
            End If
        End If


        Rs.Close()

        comSurroga = New OleDbCommand
        Try

            With comSurroga
                ' OleDb binds these markers by position, not by name, so each Parameters.Add below
                ' must follow the order of the SET list and then the four WHERE keys.
                .CommandText = "update Surroga_A " & _
                      " set risarcito=@risarcito,misura=@misura,reato=@reato,penale=@penale,querela=@querela,parteCivile=@parteCivile,CognProf=@CognProf,NomeProf=@NomeProf,ViaProf=@ViaProf,civicoProf=@civicoProf,CapProf=@CapProf,Cod_fisco_comProf=@Cod_fisco_comProf,ProvProf=@ProvProf " & _
                      "Where  Anno = @Anno" & _
                     " AND Cod_Patronato = @Cod_Patronato" & _
                     " AND Cod_Ufficio = @Cod_Ufficio" & _
                     " AND Numero_Domanda = @Numero_Domanda"
                comSurroga.Connection = Cn_Domande
                ' Each checkbox is stored as "S" when checked and "N" otherwise. CaricaDati reads
                ' back only "S" as checked.
                If ChkMisuraRisarcimento.Checked Then
                    comSurroga.Parameters.Add("@risarcito", "S")
                Else
                    comSurroga.Parameters.Add("@risarcito", "N")
                End If

                comSurroga.Parameters.Add("@Misura", Me.txtMisura.Text)

                If ChkReato.Checked Then
                    comSurroga.Parameters.Add("@reato", "S")
                Else
                    comSurroga.Parameters.Add("@reato", "N")
                End If
                If ChkPenaleInCorso.Checked Then
                    comSurroga.Parameters.Add("@Penale", "S")
                Else
                    comSurroga.Parameters.Add("@Penale", "N")
                End If
                If ChkQuerela.Checked Then
                    comSurroga.Parameters.Add("@querela", "S")
                Else
                    comSurroga.Parameters.Add("@querela", "N")
                End If
                If ChkCostituito.Checked Then
                    comSurroga.Parameters.Add("@parteCivile", "S")
                Else
                    comSurroga.Parameters.Add("@parteCivile", "N")
                End If
                comSurroga.Parameters.Add("@CognProf", Me.TxtCognomeProfessionista.Text)
                comSurroga.Parameters.Add("@NomeProf", Me.TxtNomeProfessionista.Text)
                comSurroga.Parameters.Add("@ViaProf", Me.TxtViaProfessionista.Text)
                comSurroga.Parameters.Add("@civicoProf", Me.TxtCivProfessionista.Text)
                ' A blank CAP is written as a single space, not an empty string.
                If Me.CmbCAPProfessionista.Text = "" Then
                    Me.CmbCAPProfessionista.Text = " "
                End If
                comSurroga.Parameters.Add("@CapProf", Me.CmbCAPProfessionista.Text)
                ' The city is stored as the Codice of the selected commune, the same value
                ' CaricaDati later uses to reselect it. With no city text, the empty text is
                ' bound.
                If Me.CmbCittaProfessionista.Text <> "" Then
                    comSurroga.Parameters.Add("@Cod_fisco_comProf", CmbCittaProfessionista.SelectedValue.ToString)
                Else
                    comSurroga.Parameters.Add("@Cod_fisco_comProf", CmbCittaProfessionista.Text)
                End If
                ' The province comes from the hidden text box that the province handler and
                ' CaricaDati fill with the province Codice, not from the combo text.
                comSurroga.Parameters.Add("@ProvProf", TxtProvProfessionista.Text)
                ' These globals must match the ones CaricaDati used, or the UPDATE targets a
                ' different application.
                comSurroga.Parameters.Add("@Anno", Glob_AnnoCorrente)
                comSurroga.Parameters.Add("@Cod_Patronato", Glob_CodicePatronato)
                comSurroga.Parameters.Add("@Cod_Ufficio", Glob_CodiceUfficio)
                comSurroga.Parameters.Add("@Numero_Domanda", Glob_NumeroDomanda)
                comSurroga.ExecuteNonQuery()
                MsgBox("Dati correttamente salvati", MsgBoxStyle.Information)
            End With
        Catch ex As Exception
            MsgBox("Errore Imprevisto: " & ex.Message, MsgBoxStyle.Critical)
        End Try

        ' Disposing closes the form after the success message and also after an error message, so
        ' the user never returns to the form to retry.
        Me.Dispose()

    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reloads communes for the chosen province and clears the city selection. The CAP list is not
    ''' touched here, so it keeps showing the CAPs of the previous city until a new city is chosen.
    ''' </summary>
    Private Sub CmbProvProfessionista_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbProvProfessionista.SelectedIndexChanged
        Dim daCitta_Prof As OleDbDataAdapter
        Dim dtCitta_Prof As DataTable

        If Inibisci = True Then Exit Sub

        If CmbProvProfessionista.SelectedValue <> "" Then
            ' Raised before rebinding, so setting the city DataSource and SelectedIndex does not
            ' trigger the CAP loader.
            Inibisci = True
            ' Keeps the province code in the text box that btnSalva reads for ProvProf.
            Me.TxtProvProfessionista.Text = CmbProvProfessionista.SelectedValue
            ' The ? marker is positional, so the parameter name added next is not matched against
            ' the SQL.
            daCitta_Prof = New OleDbDataAdapter("SELECT  Codice as Codice,Comune as Descrizione FROM Cod_Fisco_Comuni WHERE  SiglaProvincia = ? ORDER BY 2", Cn_Decod)
            daCitta_Prof.SelectCommand.Parameters.Add("@SiglaProvincia", CmbProvProfessionista.SelectedValue.ToString)
            dtCitta_Prof = New DataTable
            daCitta_Prof.Fill(dtCitta_Prof)
            Me.CmbCittaProfessionista.DataSource = dtCitta_Prof
            Me.CmbCittaProfessionista.ValueMember = "Codice"
            Me.CmbCittaProfessionista.DisplayMember = "Descrizione"
            daCitta_Prof.Dispose()
            ' The user must pick a commune again. When called from CaricaDati, the saved commune
            ' is set right after this returns.
            Me.CmbCittaProfessionista.SelectedIndex = -1
            CmbCittaProfessionista.Enabled = True
            CmbCittaProfessionista.BackColor = gLOBALI.Obbligatorio
            Inibisci = False
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Loads the distinct CAPs for the chosen commune code and moves focus to the CAP combo.
    ''' </summary>
    Private Sub CmbCittaProfessionista_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCittaProfessionista.SelectedIndexChanged
        Dim daCap As OleDbDataAdapter
        Dim dtCap As DataTable

        If Inibisci = True Then Exit Sub

        If CmbCittaProfessionista.SelectedValue <> "" Then
            Inibisci = True
            ' The commune Codice is matched against CODICECATASTALE, so it must hold the same kind
            ' of code.
            daCap = New OleDbDataAdapter("select distinct(CAP) from CAP_Sedi_NEW where CODICECATASTALE = ? order by cap", Cn_Decod)
            daCap.SelectCommand.Parameters.Add("@CodiceCatastale", CmbCittaProfessionista.SelectedValue.ToString)
            dtCap = New DataTable
            daCap.Fill(dtCap)
            CmbCAPProfessionista.DataSource = dtCap
            CmbCAPProfessionista.ValueMember = "Cap"
            CmbCAPProfessionista.DisplayMember = "Cap"
            daCap.Dispose()
            Me.CmbCAPProfessionista.SelectedIndex = -1
            CmbCAPProfessionista.Enabled = True
            CmbCAPProfessionista.BackColor = gLOBALI.Obbligatorio
            Me.CmbCAPProfessionista.Focus()
            Inibisci = False
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Reads the single Surroga_A row for the current application key into the controls. If no row
    ''' exists, Read returns False and every control keeps its current value.
    ''' </summary>
    Sub CaricaDati()
        Dim cn As String
        Dim Rs As OleDbDataReader
        Dim SqlS As String

        SqlS = " select * from Surroga_A" & _
                  " WHERE Anno = @Anno" & _
                 " AND Cod_Patronato = @Cod_Patronato" & _
                 " AND Cod_Ufficio = @Cod_Ufficio" & _
                 " AND Numero_Domanda = @Numero_Domanda"
        Dim cmdDati As New OleDbCommand(SqlS, Cn_Domande)
        cmdDati.Parameters.Add("@Anno", Glob_AnnoCorrente)
        cmdDati.Parameters.Add("@Cod_Patronato", Glob_CodicePatronato)
        cmdDati.Parameters.Add("@Cod_Ufficio", Glob_CodiceUfficio)
        cmdDati.Parameters.Add("@Numero_Domanda", Glob_NumeroDomanda)
        Rs = cmdDati.ExecuteReader
        If Rs.Read AndAlso Rs.HasRows Then
            ' Only the exact value "S" checks a box. "N", a NULL (which ToString turns into an
            ' empty string) or any other value leaves it unchecked.
            If Rs("risarcito").ToString = "S" Then
                Me.ChkMisuraRisarcimento.Checked = True
            Else
                Me.ChkMisuraRisarcimento.Checked = False
            End If
            If Rs("reato").ToString = "S" Then
                Me.ChkReato.Checked = True
            Else
                Me.ChkReato.Checked = False
            End If
            If Rs("Penale").ToString = "S" Then
                Me.ChkPenaleInCorso.Checked = True
            Else
                Me.ChkPenaleInCorso.Checked = False
            End If
            If Rs("querela").ToString = "S" Then
                Me.ChkQuerela.Checked = True
            Else
                Me.ChkQuerela.Checked = False
            End If
            If Rs("parteCivile").ToString = "S" Then
                Me.ChkCostituito.Checked = True
            Else
                Me.ChkCostituito.Checked = False
            End If
            ' Text boxes are overwritten only for non-NULL columns, so a NULL keeps whatever the
            ' control already held.
            If Not IsDBNull(Rs("CognProf")) Then
                Me.TxtCognomeProfessionista.Text = Rs("CognProf").ToString
            End If
            If Not IsDBNull(Rs("NomeProf")) Then
                Me.TxtNomeProfessionista.Text = Rs("NomeProf").ToString
            End If
            If Not IsDBNull(Rs("ViaProf")) Then
                Me.TxtViaProfessionista.Text = Rs("ViaProf").ToString
            End If
            If Not IsDBNull(Rs("civicoProf")) Then
                Me.TxtCivProfessionista.Text = Rs("civicoProf").ToString
            End If

            ' The province must be set before the city, and the city before the CAP. Each
            ' SelectedValue change, with Inibisci False, fires a handler that loads the next list,
            ' and the next value can only be selected once its list is bound.
            If Not IsDBNull(Rs("ProvProf")) Then
                Me.TxtProvProfessionista.Text = Rs("ProvProf").ToString
            End If
            If Not IsDBNull(Rs("ProvProf")) Then
                Me.CmbProvProfessionista.SelectedValue = Rs("ProvProf").ToString
            End If
            If Not IsDBNull(Rs("Cod_fisco_comProf")) Then
                Me.CmbCittaProfessionista.SelectedValue = Rs("Cod_fisco_comProf").ToString
            End If
            If Not IsDBNull(Rs("CapProf")) Then
                Me.CmbCAPProfessionista.SelectedValue = Rs("CapProf").ToString
            End If
            ' Loaded after the checkbox, so clearing txtMisura in CheckedChanged when risarcito is
            ' not "S" cannot wipe the stored amount.
            If Not IsDBNull(Rs("misura")) Then
                txtMisura.Text = Rs("misura").ToString
            End If
            Prov_Prof = Rs("ProvProf").ToString
            Com_Prof = CmbCAPProfessionista.SelectedValue = Rs("CapProf").ToString
        End If
        Rs.Close()
    End Sub
    ''' <summary>
    ''' Checks the fields in order and stops at the first empty one, showing a message. Exit
    ''' Function leaves the Boolean result at its default False, so only reaching the end returns
    ''' True. Combos are checked by their Text, not by SelectedValue.
    ''' </summary>
    Public Function ControllaIncar() As Boolean
        If TxtCognomeProfessionista.Text = "" Then
            MsgBox("Inserire i dati dell'incaricato", MsgBoxStyle.Information)
            Exit Function
        End If
        If TxtNomeProfessionista.Text = "" Then
            MsgBox("Inserire i dati dell'incaricato", MsgBoxStyle.Information)
            Exit Function
        End If

        If CmbProvProfessionista.Text = "" Then
            MsgBox("Inserire i dati dell'incaricato", MsgBoxStyle.Information)
            Exit Function
        End If
        If CmbCittaProfessionista.Text = "" Then
            MsgBox("Inserire i dati dell'incaricato", MsgBoxStyle.Information)
            Exit Function
        End If

        If TxtViaProfessionista.Text = "" Then
            MsgBox("Inserire i dati dell'incaricato", MsgBoxStyle.Information)
            Exit Function
        End If
        If CmbCAPProfessionista.Text = "" Then
            MsgBox("Inserire i dati dell'incaricato", MsgBoxStyle.Information)
            Exit Function
        End If
        ' The amount is required only when the compensation box is checked. For example, checked
        ' with an empty amount fails, and unchecked with an empty amount passes.
        If Me.ChkMisuraRisarcimento.Checked = True And Me.txtMisura.Text = "" Then
            MsgBox("Inserire l'importo risarcito", MsgBoxStyle.Information)
            Exit Function
        End If
        Return True
    End Function

    ''' <summary>
    ''' Unchecking also empties the amount, so a later save writes an empty misura. This handler
    ''' ignores ModalitaFlusso, which is why Load re-evaluates txtMisura afterwards.
    ''' </summary>
    Private Sub ChkMisuraRisarcimento_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkMisuraRisarcimento.CheckedChanged

        If Me.ChkMisuraRisarcimento.Checked = True Then
            Me.txtMisura.Enabled = True
        Else
            Me.txtMisura.Enabled = False
            Me.txtMisura.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Clears the current application's Surroga_A row by writing empty strings over every data
    ''' column. The row itself stays in place. It runs the same validation first, so it proceeds
    ''' only when the form's required fields are filled.
    ''' </summary>
    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click


        Dim comSurroga As OleDbCommand
        If Not ControllaIncar() Then Exit Sub
        Dim appo As String = "0"


        Dim Rs As OleDbDataReader = New OleDbCommand("Select max(Id_SoggettoSurroga)as MaxId from Dati_SoggettoSurroga", Cn_Domande).ExecuteReader
        If Rs.Read() AndAlso Rs.HasRows Then
            If Not IsDBNull(Rs(0)) Then
                If Not IsDBNull(Rs("MaxId")) Then
                    appo = Rs("MaxId") + 1
                End If
            End If
        End If


        Rs.Close()

        comSurroga = New OleDbCommand
        Try

            With comSurroga
                .CommandText = "update Surroga_A " & _
                       " set risarcito=@risarcito,misura=@misura,reato=@reato,penale=@penale,querela=@querela,parteCivile=@parteCivile,CognProf=@CognProf,NomeProf=@NomeProf,ProvProf=@ProvProf,Cod_fisco_comProf=@Cod_fisco_comProf,ViaProf=@ViaProf,civicoProf=@civicoProf,CapProf=@CapProf  " & _
                       "Where  Anno = @Anno" & _
                      " AND Cod_Patronato = @Cod_Patronato" & _
                      " AND Cod_Ufficio = @Cod_Ufficio" & _
                      " AND Numero_Domanda = @Numero_Domanda"
                comSurroga.Connection = Cn_Domande
                ' Both branches of each checkbox test bind an empty string, so the flags are
                ' cleared whatever the boxes show.
                If ChkMisuraRisarcimento.Checked Then
                    comSurroga.Parameters.Add("@risarcito", "")
                Else
                    comSurroga.Parameters.Add("@risarcito", "")
                End If

                comSurroga.Parameters.Add("@Misura", "")

                If ChkReato.Checked Then
                    comSurroga.Parameters.Add("@reato", "")
                Else
                    comSurroga.Parameters.Add("@reato", "")
                End If
                If ChkPenaleInCorso.Checked Then
                    comSurroga.Parameters.Add("@Penale", "")
                Else
                    comSurroga.Parameters.Add("@Penale", "")
                End If
                If ChkQuerela.Checked Then
                    comSurroga.Parameters.Add("@querela", "")
                Else
                    comSurroga.Parameters.Add("@querela", "")
                End If
                If ChkCostituito.Checked Then
                    comSurroga.Parameters.Add("@parteCivile", "")
                Else
                    comSurroga.Parameters.Add("@parteCivile", "")
                End If
                ' All seven professional fields are bound as empty strings.
                comSurroga.Parameters.Add("@CognProf", "")
                comSurroga.Parameters.Add("@NomeProf", "")
                comSurroga.Parameters.Add("@ViaProf", "")
                comSurroga.Parameters.Add("@civicoProf", "")
                comSurroga.Parameters.Add("@CapProf", "")
                comSurroga.Parameters.Add("@Cod_fisco_comProf", "")
                comSurroga.Parameters.Add("@ProvProf", "")
                ' Same four keys as CaricaDati and btnSalva, so only the row loaded into this form
                ' is cleared.
                comSurroga.Parameters.Add("@Anno", Glob_AnnoCorrente)
                comSurroga.Parameters.Add("@Cod_Patronato", Glob_CodicePatronato)
                comSurroga.Parameters.Add("@Cod_Ufficio", Glob_CodiceUfficio)
                comSurroga.Parameters.Add("@Numero_Domanda", Glob_NumeroDomanda)
                comSurroga.ExecuteNonQuery()
                MsgBox("Cancellazione correttamente effettuata", MsgBoxStyle.Information)
            End With
        Catch ex As Exception
            MsgBox("Errore Imprevisto: " & ex.Message, MsgBoxStyle.Critical)
        End Try

        ' The form is disposed whether the clear succeeded or showed an error.
        Me.Dispose()

    End Sub
End Class
