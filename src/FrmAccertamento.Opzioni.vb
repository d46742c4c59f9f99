' Manages the options section of the assessment form, deciding which controls are enabled, visible
' or reset as the user picks a request type (rdbRic, rdbAggr, rdbRiv) and ticks impairment
' checkboxes. Most CheckedChanged handlers funnel into CheckCollocamento, which shows one of the
' layouts (gbxTipAcc with gbxCertificati or gbxMirato, or gbxRived), sets the shared CollocMir
' flag and clears the fields of sections not in use; several handlers then call Abilita_Surroga or
' AbilitaConferma. Database access uses OleDb with positional parameters: Cn_Decod for the ASL
' lookup, and Cn_Domande for subject and application data keyed by the global year, patronato,
' office and application number. Btn_SurrogheQuadroA_Click checks the saved application before
' opening FrmQuadroA, and deletes existing Quadro B data if the user confirms.
Imports System.Data.OleDb

Partial Public Class FrmAccertamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Locks the form into one fixed setup: the request type is forced to rdbRic, only chkInvCiv
    ''' stays ticked, and every type and impairment control is disabled so the user cannot change
    ''' it. Setting Checked from code still raises CheckedChanged whenever a value actually changes,
    ''' so the handlers below (and CheckCollocamento through them) may run as side effects.
    ''' Disabling the controls afterwards does not undo those effects.
    ''' </summary>
    Private Sub LoadArt25()
        rdbRic.Checked = True
        rdbRic.Enabled = False
        rdbRiv.Checked = False
        rdbRiv.Enabled = False
        rdbAggr.Checked = False
        rdbAggr.Enabled = False
        chkInvCiv.Checked = True
        chkCieco.Checked = False
        chkSordo.Checked = False
        chkhand.Checked = False
        chkColloc.Checked = False

        chkInvCiv.Enabled = False
        chkCieco.Enabled = False
        chkSordo.Enabled = False
        chkhand.Enabled = False
        chkColloc.Enabled = False

    End Sub

    ''' <summary>
    ''' Radio buttons raise CheckedChanged both when they become checked and when they become
    ''' unchecked, so this runs on every switch away from rdbRic too. CheckCollocamento reads all
    ''' three type radios itself, so it does not depend on which one raised the event.
    ''' </summary>
    Private Sub rdbRic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbRic.CheckedChanged
        Call CheckCollocamento()
        Call AbilitaConferma()
    End Sub

    Private Sub rdbAggr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAggr.CheckedChanged
        Call CheckCollocamento()
        Call AbilitaConferma()
    End Sub

    ''' <summary>
    ''' chkMinPsi only applies together with chkInvCiv, so unticking chkInvCiv clears and disables
    ''' it.
    ''' </summary>
    Private Sub chkInvCiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInvCiv.CheckedChanged

        If chkInvCiv.Checked = True Then
            chkMinPsi.Enabled = True
        Else
            chkMinPsi.Enabled = False
            chkMinPsi.Checked = False

            ' The surroga controls are reset only when none of invalid civil, blind or deaf
            ' remains ticked, because CheckCollocamento shows gbxsurroga while any one of the
            ' three is ticked.
            If chkCieco.Checked = False And chkSordo.Checked = False Then
                Chk_Surroghe.Enabled = False
                Chk_Surroghe.Checked = False
                gbxsurroga.Visible = False
                rdbSi.Checked = False
                rdbNo.Checked = False
            End If
        End If
        CheckCollocamento()
        Abilita_Surroga()
    End Sub

    ''' <summary>
    ''' With invalid civil and rdbSi both on, the two surroga buttons are disabled when neither
    ''' handicap nor collocamento is ticked. This happens before Abilita_Surroga runs, which has the
    ''' last word on their state.
    ''' </summary>
    Private Sub chkColloc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkColloc.CheckedChanged

        If chkInvCiv.Checked = True And rdbSi.Checked = True Then
            If chkhand.Checked = False And chkColloc.Checked = False Then
                Btn_SurrogheQuadroA.Enabled = False
                Btn_SurrogheQuadroB.Enabled = False
            End If
        End If

        CheckCollocamento()
        Call Abilita_Surroga()
    End Sub


    ''' <summary>
    ''' Central layout routine called by most handlers. It has three exclusive branches by request
    ''' type (request, aggravation, revision), then sets gbxsurroga and Chk_Surroghe visibility and
    ''' the ChkInsSostegno state. It only changes controls and CollocMir, but unticking chkCieco in
    ''' the revision branch raises chkCieco_CheckedChanged, which calls this routine again. The
    ''' nesting stops because chkCieco is already unticked on the second pass.
    ''' </summary>
    Public Sub CheckCollocamento()
        Dim cont As Integer
        Dim i As Integer
        Dim ctrl As Control
        ' Controlla se, in caso di richiesta quindi non allegato è stata inserita la percentuale e se
        ' il check di collocamento è nella condizione di essere visualizzato
        If rdbRic.Checked = True Then

            ' Counts the ticked checkboxes directly inside gbxTipAcc and skips the nested
            ' gbxsurroga box by name. The counter i follows the For Each position so it can look
            ' up the same control's name by index. Every other child of gbxTipAcc must be a
            ' CheckBox for the CType cast to succeed.
            For Each ctrl In gbxTipAcc.Controls

                If gbxTipAcc.Controls.Item(i).Name.Contains("gbxsurroga") = False Then

                    If CType(ctrl, CheckBox).Checked = True Then
                        cont = cont + 1  'Se cont vale 1 è stato spuntato un check e quindi sarà possibile visualizzare il check di collocamento

                    End If
                End If
                i = i + 1
            Next

            ' The targeted-placement layout is used only when exactly one counted box is ticked
            ' and chkColloc is ticked. It hides the certificate group, resets the percentage,
            ' verbale and sentenza data and the collocamento sub-checkboxes, shows gbxMirato and
            ' sets CollocMir to True. For example, two ticked boxes give cont = 2 and fall through
            ' to the ordinary layout with CollocMir set to False.
            If cont = 1 And chkColloc.Checked = True Then
                gbxTipAcc.Visible = True
                gbxCertificati.Visible = False
                txtInvCivPerc.Text = "0"
                mskDatVerb.Text = "__/__/____"
                rdbSentenza.Checked = False
                rdbVerbale.Checked = False
                mskDatSent.Text = "__/__/____"
                mskDatVerb.Text = "__/__/____"
                mskDatSent.Enabled = False
                mskDatVerb.Enabled = False
                chkSordoColloc.Checked = False
                chkCiecoColloc.Checked = False
                chkInvCivColloc.Checked = False
                gbxMirato.Visible = True
                gbxRived.Visible = False
                CollocMir = True

            Else
                gbxTipAcc.Visible = True
                gbxCertificati.Visible = True
                gbxMirato.Visible = False
                CollocMir = False
                gbxRived.Visible = False
            End If


            ' Both request layouts clear every revision checkbox, the revision percentage and all
            ' fifteen revision date masks. Data from the hidden revision section therefore does
            ' not survive a switch back to a request. "__/__/____" is the empty text of the date
            ' masks.
            chkInvRiv.Checked = False
            chkMinpsiRiv.Checked = False
            chkCiecoRiv.Checked = False
            chkSordoRiv.Checked = False
            chkDisabRiv.Checked = False
            chkHandRiv.Checked = False
            txtpercRiv.Text = "0"
            mskDatVerInvRiv.Text = "__/__/____"
            mskDatVerCieRiv.Text = "__/__/____"
            mskDatVerSorRiv.Text = "__/__/____"
            mskDatVerDisRiv.Text = "__/__/____"
            mskDatVerHanRiv.Text = "__/__/____"
            mskDatScaInvRiv.Text = "__/__/____"
            mskDatScaCieRiv.Text = "__/__/____"
            mskDatScaSorRiv.Text = "__/__/____"
            mskDatScaDisRiv.Text = "__/__/____"
            mskDatScaHanRiv.Text = "__/__/____"
            mskDatSenInvRiv.Text = "__/__/____"
            mskDatSenCieRiv.Text = "__/__/____"
            mskDatSenSorRiv.Text = "__/__/____"
            mskDatSenHanRiv.Text = "__/__/____"
            mskDatSenDisRiv.Text = "__/__/____"
        Else

            ' The aggravation branch shows the same ordinary layout as a request without
            ' collocamento. It also resets the request percentage, the verbale and sentenza dates
            ' and the collocamento sub-checkboxes. It never shows gbxMirato, so CollocMir is
            ' always False here.
            If rdbAggr.Checked = True Then
                gbxTipAcc.Visible = True
                CollocMir = False
                txtInvCivPerc.Text = "0"
                mskDatVerb.Text = "__/__/____"
                mskDatSent.Text = "__/__/____"
                mskDatVerb.Text = "__/__/____"
                chkSordoColloc.Checked = False
                chkCiecoColloc.Checked = False
                chkInvCivColloc.Checked = False
                gbxCertificati.Visible = True
                gbxMirato.Visible = False
                gbxRived.Visible = False
                chkInvRiv.Checked = False
                chkMinpsiRiv.Checked = False
                chkCiecoRiv.Checked = False
                chkSordoRiv.Checked = False
                chkDisabRiv.Checked = False
                chkHandRiv.Checked = False
                txtpercRiv.Text = "0"
                mskDatVerInvRiv.Text = "__/__/____"
                mskDatVerCieRiv.Text = "__/__/____"
                mskDatVerSorRiv.Text = "__/__/____"
                mskDatVerDisRiv.Text = "__/__/____"
                mskDatVerHanRiv.Text = "__/__/____"
                mskDatScaInvRiv.Text = "__/__/____"
                mskDatScaCieRiv.Text = "__/__/____"
                mskDatScaSorRiv.Text = "__/__/____"
                mskDatScaDisRiv.Text = "__/__/____"
                mskDatScaHanRiv.Text = "__/__/____"
                mskDatSenInvRiv.Text = "__/__/____"
                mskDatSenCieRiv.Text = "__/__/____"
                mskDatSenSorRiv.Text = "__/__/____"
                mskDatSenHanRiv.Text = "__/__/____"
                mskDatSenDisRiv.Text = "__/__/____"
            Else
                ' The revision branch shows only gbxRived and clears the sentenza and verbale
                ' choice of every revision row. Clearing those radios raises their handlers, which
                ' empty and disable the matching date masks. It also unticks chkCieco and
                ' chkCiecoColloc.
                If rdbRiv.Checked = True Then
                    gbxTipAcc.Visible = False
                    gbxCertificati.Visible = False
                    gbxMirato.Visible = False
                    gbxRived.Visible = True
                    CollocMir = False
                    rdbSenInv.Checked = False
                    rdbVerInv.Checked = False
                    rdbSenCie.Checked = False
                    rdbVerCie.Checked = False
                    rdbSenSor.Checked = False
                    rdbVerSor.Checked = False
                    rdbSenHan.Checked = False
                    rdbVerHan.Checked = False
                    rdbSenDis.Checked = False
                    rdbVerDis.Checked = False
                    chkCieco.Checked = False
                    chkCiecoColloc.Checked = False
                End If
            End If
        End If

        ' g is 1 only for request or aggravation. In that case gbxsurroga is shown when invalid
        ' civil, blind or deaf is ticked. Every other case hides Chk_Surroghe and leaves the
        ' visibility of gbxsurroga unchanged.
        Dim g As Integer

        If rdbRic.Checked = True Or rdbAggr.Checked = True Then
            g = 1
        Else
            g = 0
        End If

        If g = 1 Then
            If chkInvCiv.Checked = True Or chkCieco.Checked = True Or chkSordo.Checked = True Then
                gbxsurroga.Visible = True
            Else
                Chk_Surroghe.Visible = False
            End If
        Else
            Chk_Surroghe.Visible = False
        End If


        ' ChkInsSostegno stays enabled only when chkhand is ticked and the database check
        ' ControlloChkSostegno returns True; otherwise it is disabled and cleared. Because of
        ' this, each pass through the routine with chkhand ticked runs a query.
        If chkhand.Checked = True Then
            If Me.ControlloChkSostegno = True Then
                ChkInsSostegno.Enabled = True
            Else
                ChkInsSostegno.Enabled = False
                ChkInsSostegno.Checked = False
            End If
        Else
            ChkInsSostegno.Enabled = False
            ChkInsSostegno.Checked = False
        End If

    End Sub

    Public Sub CaricaASL()
        ' Loads the ASL list for the province chosen in cboProvASL into cboASL, ordered by
        ' description. OleDb binds the ? placeholder by position, so the parameter name is only a
        ' label. cboProvASL.SelectedValue must not be Nothing, which is why the caller runs this
        ' only when an item is selected.
        Dim da_ASL As OleDbDataAdapter = New OleDbDataAdapter("select codice, descrizione from cert_asl where provincia = ? order by descrizione", Cn_Decod)
        da_ASL.SelectCommand.Parameters.AddWithValue("@provincia", cboProvASL.SelectedValue.ToString)
        Dim dt_ASL As DataTable = New DataTable()
        da_ASL.Fill(dt_ASL)
        cboASL.DataSource = dt_ASL
        cboASL.ValueMember = "codice"
        cboASL.DisplayMember = "descrizione"
        da_ASL.Dispose()
        ' Clearing the selection after binding leaves no ASL preselected, so the user must pick
        ' one for the new province.
        cboASL.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Ticking or unticking chkMinPsi only refreshes the layout.
    ''' </summary>
    Private Sub chkMinPsi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMinPsi.CheckedChanged
        Call CheckCollocamento()
    End Sub

    ''' <summary>
    ''' Unticking blind always clears Chk_Surroghe, and disables it only when neither invalid civil
    ''' nor deaf is still ticked. Ticking blind does nothing here beyond the layout and surroga
    ''' refresh.
    ''' </summary>
    Private Sub chkCieco_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCieco.CheckedChanged
        If chkCieco.Checked = True Then
        Else

            Chk_Surroghe.Checked = False

            If chkInvCiv.Checked = False And chkSordo.Checked = False Then
                Chk_Surroghe.Enabled = False
            End If

        End If
        CheckCollocamento()
        Call Abilita_Surroga()
    End Sub

    ''' <summary>
    ''' CheckCollocamento runs before the confirmation prompt. If the user cancels, setting
    ''' chkSordo.Checked to False raises this handler again inside the current one, which repeats
    ''' the layout and surroga reset. The outer call then continues with chkSordo already unticked
    ''' and runs the reset a second time.
    ''' </summary>
    Private Sub chkSordo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSordo.CheckedChanged

        CheckCollocamento()

        If chkSordo.Checked = True And rdbRic.Checked = True Then

            ' The question appears only for a request (rdbRic). Answering Cancel unticks deaf so
            ' the user can tick invalid civil instead, as the message tells them.
            If MsgBox("Hai selezionato la casella 'Sordo Civile'; si tratta di sordità presente alla nascita o insorta prima del compimento del 12° anno di età? Se sì premere ok, se no premere annulla e barrare la casella invalido civile", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                chkSordo.Checked = False
            End If
        End If

        If chkSordo.Checked = True Then
        Else
            Chk_Surroghe.Checked = False

            If chkInvCiv.Checked = False And chkCieco.Checked = False Then
                Chk_Surroghe.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' When neither handicap nor collocamento is ticked, both surroga buttons are disabled. Here
    ''' Abilita_Surroga runs before CheckCollocamento, the opposite order to the other impairment
    ''' handlers.
    ''' </summary>
    Private Sub chkhand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkhand.CheckedChanged

        If chkhand.Checked = True Or chkColloc.Checked = True Then
        Else

            If chkColloc.Checked = False Then

                Btn_SurrogheQuadroA.Enabled = False
                Btn_SurrogheQuadroB.Enabled = False

            End If

        End If

        Call Abilita_Surroga()
        CheckCollocamento()
    End Sub

    ''' <summary>
    ''' Reads Data_Nascita and Data_Acquisizione of the subject with Tipologia_soggetto 'R0' for the
    ''' current application. It returns True only when the acquisition date is on or after the
    ''' second birthday and on or before the twenty-first birthday. No row or a null birth date
    ''' gives False. gLOBALI.Cn_Domande must already be open, because ExecuteReader needs an open
    ''' connection.
    ''' </summary>
    Public Function ControlloChkSostegno() As Boolean

        Dim DataInizioSostegno As DateTime
        Dim DataFineSostegno As DateTime
        Dim esito As Integer


        Dim CmdDatiSoggetto As OleDbCommand = New OleDbCommand("select " & _
                                                                    "Data_Nascita , " & _
                                                                    "Data_Acquisizione " & _
                                                                    "from Dati_Soggetto " & _
                                                                    "where anno = ? and Cod_Patronato = ?  " & _
                                                                    " and Cod_Ufficio = ? and Num_Pratica = ? and Tipologia_soggetto ='R0' ", gLOBALI.Cn_Domande)
        ' Parameters must be added in the same order as the four ? placeholders. The year is
        ' passed as it is, while the other three values are converted to strings.
        CmdDatiSoggetto.Parameters.AddWithValue("@anno", Glob_AnnoCorrente)
        CmdDatiSoggetto.Parameters.AddWithValue("@cod_patronato", CStr(Glob_CodicePatronato))
        CmdDatiSoggetto.Parameters.AddWithValue("@cod_ufficio", CStr(Glob_CodiceUfficio))
        CmdDatiSoggetto.Parameters.AddWithValue("@num_pratica", CStr(Glob_NumeroDomanda))
        Dim RdrDatiSoggetto As OleDbDataReader = CmdDatiSoggetto.ExecuteReader

        Try
            If RdrDatiSoggetto.Read = True Then
                If RdrDatiSoggetto.HasRows = True Then
                    If IsDBNull(RdrDatiSoggetto(0)) = False Then
                        esito = 1
                    Else
                        esito = 0
                    End If
                Else
                    esito = 0
                End If
            Else
                esito = 0
            End If


            If esito = 1 Then
                ' Despite their names, DataFineSostegno is the second birthday (birth date plus 2
                ' years) and DataInizioSostegno is the twenty-first birthday (birth date plus 21
                ' years).
                DataFineSostegno = DateAdd(DateInterval.Year, 2, RdrDatiSoggetto(0))
                DataInizioSostegno = DateAdd(DateInterval.Year, 21, RdrDatiSoggetto(0))

                ' For example, a subject acquired at age 10 satisfies both comparisons and the
                ' function returns True. Acquired at age 1 fails the first comparison, and
                ' acquired at age 22 fails the second. Because both comparisons are inclusive, an
                ' acquisition exactly on the second or the twenty-first birthday still returns
                ' True.
                If DataFineSostegno <= RdrDatiSoggetto(1) And DataInizioSostegno >= RdrDatiSoggetto(1) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Finally
            ' The Finally block runs on every Return path as well as on an exception, so the
            ' reader is always closed and the command disposed before the result reaches the
            ' caller.
            RdrDatiSoggetto.Close()
            CmdDatiSoggetto.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' The invalid-civil percentage and its mental-disability sub-option can be edited only while
    ''' invalid civil is ticked in the collocamento group. Unticking it resets the percentage to "0"
    ''' and clears the sub-option.
    ''' </summary>
    Private Sub chkInvCivColloc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInvCivColloc.CheckedChanged
        If chkInvCivColloc.Checked = True Then
            chkMinPsiColloc.Enabled = True
            txtInvCivPerc.Enabled = True
        Else
            chkMinPsiColloc.Enabled = False
            chkMinPsiColloc.Checked = False
            txtInvCivPerc.Enabled = False
            txtInvCivPerc.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' The ASL list is reloaded only when inibisci is False and a province is actually selected.
    ''' SelectedIndex -1 would leave SelectedValue as Nothing, and CaricaASL would fail on it.
    ''' </summary>
    Private Sub cboProvASL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProvASL.SelectedIndexChanged
        If inibisci = False Then
            If cboProvASL.SelectedIndex <> -1 Then
                CaricaASL()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the five certificate numbers into FrmCertificati and opens it as a modal dialog.
    ''' Nothing is copied back here after the dialog closes.
    ''' </summary>
    Private Sub btnCertificati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCertificati.Click
        FrmCertificati.txtNumCer.Text = txtNumCer.Text
        FrmCertificati.txtnumcer2.Text = txtnumcer2.Text
        FrmCertificati.txtnumcer3.Text = txtnumcer3.Text
        FrmCertificati.txtnumcer4.Text = txtnumcer4.Text
        FrmCertificati.txtnumcer5.Text = txtnumcer5.Text
        FrmCertificati.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same as the other type handlers, and it also runs ControllaAsl whenever the revision choice
    ''' changes.
    ''' </summary>
    Private Sub rdbRiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbRiv.CheckedChanged
        Call CheckCollocamento()
        Call AbilitaConferma()
        ControllaAsl()
    End Sub

    ''' <summary>
    ''' Pattern shared by every revision row. Unticking the row clears and disables all of its
    ''' dependent fields. Ticking it enables only the expiry date and the sentenza/verbale choice;
    ''' the verbale and sentenza date masks are enabled later by the radio handlers below.
    ''' </summary>
    Private Sub chkInvRiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInvRiv.CheckedChanged
        If chkInvRiv.Checked = False Then
            chkMinpsiRiv.Checked = False
            rdbSenInv.Checked = False
            rdbVerInv.Checked = False
            txtpercRiv.Text = "0"
            mskDatVerInvRiv.Text = "__/__/____"
            mskDatScaInvRiv.Text = "__/__/____"
            mskDatSenInvRiv.Text = "__/__/____"
            chkMinpsiRiv.Enabled = False
            txtpercRiv.Enabled = False
            mskDatVerInvRiv.Enabled = False
            mskDatScaInvRiv.Enabled = False
            mskDatSenInvRiv.Enabled = False
            rdbSenInv.Enabled = False
            rdbVerInv.Enabled = False
        Else
            chkMinpsiRiv.Enabled = True
            txtpercRiv.Enabled = True
            mskDatScaInvRiv.Enabled = True
            rdbSenInv.Enabled = True
            rdbVerInv.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The blind revision row follows the same pattern, without a percentage field.
    ''' </summary>
    Private Sub chkCiecoRiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCiecoRiv.CheckedChanged
        If chkCiecoRiv.Checked = False Then
            rdbSenCie.Checked = False
            rdbVerCie.Checked = False
            mskDatVerCieRiv.Text = "__/__/____"
            mskDatScaCieRiv.Text = "__/__/____"
            mskDatSenCieRiv.Text = "__/__/____"
            mskDatVerCieRiv.Enabled = False
            mskDatScaCieRiv.Enabled = False
            mskDatSenCieRiv.Enabled = False
            rdbSenCie.Enabled = False
            rdbVerCie.Enabled = False
        Else
            mskDatScaCieRiv.Enabled = True
            rdbSenCie.Enabled = True
            rdbVerCie.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The handicap revision row follows the same pattern. It also enables ChkInsSostegnoRiv only
    ''' when ControlloChkSostegno returns True. In every other case the checkbox is disabled and
    ''' cleared.
    ''' </summary>
    Private Sub chkHandRiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHandRiv.CheckedChanged
        If chkHandRiv.Checked = False Then
            rdbSenHan.Checked = False
            rdbVerHan.Checked = False
            mskDatVerHanRiv.Text = "__/__/____"
            mskDatScaHanRiv.Text = "__/__/____"
            mskDatSenHanRiv.Text = "__/__/____"
            mskDatVerHanRiv.Enabled = False
            mskDatScaHanRiv.Enabled = False
            mskDatSenHanRiv.Enabled = False
            rdbSenHan.Enabled = False
            rdbVerHan.Enabled = False
            ChkInsSostegnoRiv.Enabled = False
            ChkInsSostegnoRiv.Checked = False
        Else
            mskDatScaHanRiv.Enabled = True
            rdbSenHan.Enabled = True
            rdbVerHan.Enabled = True

            If Me.ControlloChkSostegno = True Then
                ChkInsSostegnoRiv.Enabled = True
            Else
                ChkInsSostegnoRiv.Enabled = False
                ChkInsSostegnoRiv.Checked = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' The disability revision row follows the same enable and clear pattern.
    ''' </summary>
    Private Sub chkDisabRiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisabRiv.CheckedChanged
        If chkDisabRiv.Checked = False Then
            rdbSenDis.Checked = False
            rdbVerDis.Checked = False
            mskDatVerDisRiv.Text = "__/__/____"
            mskDatScaDisRiv.Text = "__/__/____"
            mskDatSenDisRiv.Text = "__/__/____"
            mskDatVerDisRiv.Enabled = False
            mskDatScaDisRiv.Enabled = False
            mskDatSenDisRiv.Enabled = False
            rdbSenDis.Enabled = False
            rdbVerDis.Enabled = False
        Else
            mskDatScaDisRiv.Enabled = True
            rdbSenDis.Enabled = True
            rdbVerDis.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each verbale or sentenza date mask can be edited only while its radio is selected.
    ''' Unselecting the radio, including through the resets in CheckCollocamento, empties the mask
    ''' back to "__/__/____". The handlers below repeat this for every row.
    ''' </summary>
    Private Sub rdbVerInv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbVerInv.CheckedChanged
        If rdbVerInv.Checked = True Then
            mskDatVerInvRiv.Enabled = True
        Else
            mskDatVerInvRiv.Text = "__/__/____"
            mskDatVerInvRiv.Enabled = False
        End If
    End Sub

    Private Sub rdbVerCie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbVerCie.CheckedChanged
        If rdbVerCie.Checked = True Then
            mskDatVerCieRiv.Enabled = True
        Else
            mskDatVerCieRiv.Text = "__/__/____"
            mskDatVerCieRiv.Enabled = False
        End If
    End Sub

    Private Sub rdbVerSor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbVerSor.CheckedChanged
        If rdbVerSor.Checked = True Then
            mskDatVerSorRiv.Enabled = True
        Else
            mskDatVerSorRiv.Text = "__/__/____"
            mskDatVerSorRiv.Enabled = False
        End If
    End Sub

    Private Sub rdbVerHan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbVerHan.CheckedChanged
        If rdbVerHan.Checked = True Then
            mskDatVerHanRiv.Enabled = True
        Else
            mskDatVerHanRiv.Text = "__/__/____"
            mskDatVerHanRiv.Enabled = False
        End If
    End Sub

    Private Sub rdbVerDis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbVerDis.CheckedChanged
        If rdbVerDis.Checked = True Then
            mskDatVerDisRiv.Enabled = True
        Else
            mskDatVerDisRiv.Text = "__/__/____"
            mskDatVerDisRiv.Enabled = False
        End If
    End Sub

    Private Sub rdbSenInv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSenInv.CheckedChanged
        If rdbSenInv.Checked = True Then
            mskDatSenInvRiv.Enabled = True
        Else
            mskDatSenInvRiv.Text = "__/__/____"
            mskDatSenInvRiv.Enabled = False
        End If
    End Sub

    Private Sub rdbSenCie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSenCie.CheckedChanged
        If rdbSenCie.Checked = True Then
            mskDatSenCieRiv.Enabled = True
        Else
            mskDatSenCieRiv.Text = "__/__/____"
            mskDatSenCieRiv.Enabled = False
        End If
    End Sub

    Private Sub rdbSenSor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSenSor.CheckedChanged
        If rdbSenSor.Checked = True Then
            mskDatSenSorRiv.Enabled = True
        Else
            mskDatSenSorRiv.Text = "__/__/____"
            mskDatSenSorRiv.Enabled = False
        End If
    End Sub

    Private Sub rdbSenHan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSenHan.CheckedChanged
        If rdbSenHan.Checked = True Then
            mskDatSenHanRiv.Enabled = True
        Else
            mskDatSenHanRiv.Text = "__/__/____"
            mskDatSenHanRiv.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the disability sentenza date.
    ''' </summary>
    Private Sub rdbSenDis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSenDis.CheckedChanged
        If rdbSenDis.Checked = True Then
            mskDatSenDisRiv.Enabled = True
            If cboProvASL.Items.Count >= 0 And cboASL.Items.Count >= 0 Then
            Else
                cboProvASL.SelectedIndex = -1 And cboASL.SelectedIndex = -1
            End If
        Else
            mskDatSenDisRiv.Text = "__/__/____"
            mskDatSenDisRiv.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The main section's verbale date follows the same pattern as the revision rows.
    ''' </summary>
    Private Sub rdbVerbale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbVerbale.CheckedChanged
        If rdbVerbale.Checked = True Then
            mskDatVerb.Enabled = True
        Else
            mskDatVerb.Text = "__/__/____"
            mskDatVerb.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The main section's sentenza date follows the same pattern.
    ''' </summary>
    Private Sub rdbSentenza_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSentenza.CheckedChanged
        If rdbSentenza.Checked = True Then
            mskDatSent.Enabled = True
        Else
            mskDatSent.Text = "__/__/____"
            mskDatSent.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The deaf revision row follows the same enable and clear pattern as the other revision rows.
    ''' </summary>
    Private Sub chkSordoRiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSordoRiv.CheckedChanged
        If chkSordoRiv.Checked = False Then
            rdbSenSor.Checked = False
            rdbVerSor.Checked = False
            mskDatVerSorRiv.Text = "__/__/____"
            mskDatScaSorRiv.Text = "__/__/____"
            mskDatSenSorRiv.Text = "__/__/____"
            mskDatVerSorRiv.Enabled = False
            mskDatScaSorRiv.Enabled = False
            mskDatSenSorRiv.Enabled = False
            rdbSenSor.Enabled = False
            rdbVerSor.Enabled = False
        Else
            mskDatScaSorRiv.Enabled = True
            rdbSenSor.Enabled = True
            rdbVerSor.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Unticking surroga hides the panel and both Quadro buttons. In both branches the buttons end
    ''' up disabled, and Abilita_Surroga then decides whether they are enabled again.
    ''' </summary>
    Private Sub Chk_Surroghe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Surroghe.CheckedChanged

        If Chk_Surroghe.Checked = True Then
        Else

            PnlSurroghe.Visible = False
            Btn_SurrogheQuadroA.Visible = False
            Btn_SurrogheQuadroB.Visible = False
            Btn_SurrogheQuadroA.Enabled = False
            Btn_SurrogheQuadroB.Enabled = False

        End If

        Btn_SurrogheQuadroA.Enabled = False
        Btn_SurrogheQuadroB.Enabled = False
        Call Abilita_Surroga()

    End Sub

    ''' <summary>
    ''' rdbSi behaves like Chk_Surroghe: anything other than Si hides the surroga panel and buttons.
    ''' The buttons are always disabled before Abilita_Surroga is called.
    ''' </summary>
    Private Sub rdbSi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSi.CheckedChanged

        If rdbSi.Checked = True Then
        Else

            PnlSurroghe.Visible = False
            Btn_SurrogheQuadroA.Visible = False
            Btn_SurrogheQuadroB.Visible = False
            Btn_SurrogheQuadroA.Enabled = False
            Btn_SurrogheQuadroB.Enabled = False

        End If
        Btn_SurrogheQuadroA.Enabled = False
        Btn_SurrogheQuadroB.Enabled = False

        Call Abilita_Surroga()

    End Sub

    ''' <summary>
    ''' Nothing happens while Glob_CodiceSede is empty. When ModalitaFlusso is True, Quadro A opens
    ''' with no database checks. Otherwise the saved application must have a Cod_Sede_INPS that
    ''' matches the current cboSedGes selection. Any Quadro B already stored is deleted, after the
    ''' user agrees, before Quadro A opens.
    ''' </summary>
    Private Sub Btn_SurrogheQuadroA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SurrogheQuadroA.Click

        If Glob_CodiceSede <> "" Then
            'Disabilito la sezione solo se la procedura back-end non è in modalità flusso
            If ModalitaFlusso = False Then
                Dim comando_domanda As OleDbCommand = New OleDbCommand("select * from dati_domanda " & _
                              " where anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and Num_Domanda = ?  ", Cn_Domande)
                comando_domanda.Parameters.AddWithValue("@anno", Glob_AnnoCorrente)
                comando_domanda.Parameters.AddWithValue("@cod_patrass", CStr(Glob_CodicePatronato))
                comando_domanda.Parameters.AddWithValue("@cod_ufficio", CStr(Glob_CodiceUfficio))
                comando_domanda.Parameters.AddWithValue("@num_domanda", CStr(Glob_NumeroDomanda))
                ' reader1 stays open while all the statements inside this block run, and it is
                ' closed only afterwards. The early Exit Sub paths close it themselves.
                Dim reader1 As OleDbDataReader = comando_domanda.ExecuteReader
                If reader1.Read = True Then
                    If reader1.HasRows = True Then

                        ' A null Cod_Sede_INPS means the assessment has not been saved yet, so
                        ' surroga data cannot be entered.
                        If IsDBNull(reader1.Item("Cod_Sede_INPS")) = True Then
                            MsgBox("Prima di inserire i dati Surroga, salvare i dati Accertamento", MsgBoxStyle.Information)
                            reader1.Close()
                            Exit Sub
                        End If

                        ' cboSedGes.SelectedValue must not be Nothing. A value that differs from
                        ' the stored sede means the management office was changed and not saved.
                        If (IsDBNull(reader1.Item("Cod_Sede_INPS")) = False) And
                            (cboSedGes.SelectedValue.ToString <> reader1.Item("Cod_Sede_INPS")) Then
                            MsgBox("Prima di inserire i dati Surroga, salvare i dati Accertamento, in quanto si è modificato la sede di Gestione", MsgBoxStyle.Information)
                            reader1.Close()
                            Exit Sub
                        End If


                        Dim select_campi As String
                        Dim delete_campi As String
                        Dim from_where As String
                        Dim reader As OleDbDataReader
                        Dim comando As OleDbCommand
                        Dim new_comando As OleDbCommand
                        select_campi = " select * "
                        delete_campi = " delete "
                        ' The same FROM and WHERE text serves both the existence check and the
                        ' delete. Its four placeholders are filled by AggiungiParametriPratica.
                        from_where = " from Surroga_B WHERE Anno = ? AND Cod_Patronato = ? AND Cod_Ufficio = ? AND Numero_Pratica = ?"

                        Dim comando_select As OleDbCommand = New OleDbCommand(select_campi & from_where, Cn_Domande)
                        AggiungiParametriPratica(comando_select)
                        reader = comando_select.ExecuteReader

                            ' Existing Surroga_B rows mean a Quadro B exists, and the user must
                            ' agree to lose it before Quadro A opens. When no rows exist, Quadro A
                            ' opens directly.
                            If reader.Read = True AndAlso reader.HasRows = True Then


                                If MsgBox("Esiste già per la pratica il Quadro B: si vuole procedere con il Quadro A e perdere le informazioni relative al Quadro B?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                                    ' The Surroga_B delete is not inside a Try, so if it fails the
                                    ' exception leaves this handler. The two later steps each have
                                    ' their own Try: a failure shows a message and the remaining
                                    ' steps still run.
                                    comando = New OleDbCommand()

                                    comando.Connection = Cn_Domande
                                    comando.CommandText = delete_campi & from_where
                                    AggiungiParametriPratica(comando)
                                    comando.ExecuteNonQuery()

                                    Try
                                        new_comando = New OleDbCommand()
                                        new_comando.Connection = Cn_Domande
                                        ' After Quadro B is removed, Indice_Surroga on the
                                        ' application is set to a single space.
                                        new_comando.CommandText = "update Dati_domanda " & _
                                        " set  Indice_Surroga = ' '  where Anno = ? and Cod_PatrAss = ?  and Cod_Ufficio = ?" & _
                                        " and Num_Domanda = ?  "
                                        new_comando.Parameters.AddWithValue("@anno", Glob_AnnoCorrente)
                                        new_comando.Parameters.AddWithValue("@cod_patrass", CStr(Glob_CodicePatronato))
                                        new_comando.Parameters.AddWithValue("@cod_ufficio", CStr(Glob_CodiceUfficio))
                                        new_comando.Parameters.AddWithValue("@num_domanda", CStr(Glob_NumeroDomanda))
                                        new_comando.ExecuteNonQuery()
                                    Catch ex As Exception
                                        MsgBox("Errore nella cancellazione: " & ex.Message, MsgBoxStyle.Critical)
                                    End Try

                                    Try
                                        Dim elimina_comm As OleDbCommand = New OleDbCommand()
                                        elimina_comm.Connection = Cn_Domande
                                        ' This table uses Num_Domanda, but binding is by position,
                                        ' so the parameters from AggiungiParametriPratica still
                                        ' line up.
                                        elimina_comm.CommandText = "delete from  Dati_SoggettoSurroga where  Anno = ?" & _
                                        " AND Cod_Patronato = ?" & _
                                        " AND Cod_Ufficio = ? AND Num_Domanda = ?"
                                        AggiungiParametriPratica(elimina_comm)
                                        elimina_comm.ExecuteNonQuery()
                                        elimina_comm.Dispose()

                                        MsgBox("La domanda di surroga B è stata eliminata definitivamente.", MsgBoxStyle.Information)
                                    Catch ex As Exception
                                        MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
                                    End Try


                                    ' On every path the reader is closed before FrmQuadroA is
                                    ' shown. Show is modeless, so this handler returns while
                                    ' Quadro A stays open.
                                    reader.Close()

                                    FrmQuadroA.Show()
                                Else
                                    reader.Close()
                                End If
                            Else
                                reader.Close()
                                FrmQuadroA.Show()
                            End If

                    End If
                End If
                reader1.Close()
            Else
                FrmQuadroA.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends the four application key values as strings, in the order year, patronato, office and
    ''' number. A command using it needs exactly these four ? placeholders in that order, after any
    ''' it already has.
    ''' </summary>
    Private Sub AggiungiParametriPratica(ByVal comando As OleDbCommand)
        comando.Parameters.AddWithValue("@anno", CStr(Glob_AnnoCorrente))
        comando.Parameters.AddWithValue("@cod_patronato", CStr(Glob_CodicePatronato))
        comando.Parameters.AddWithValue("@cod_ufficio", CStr(Glob_CodiceUfficio))
        comando.Parameters.AddWithValue("@num_pratica", CStr(Glob_NumeroDomanda))
    End Sub

End Class
