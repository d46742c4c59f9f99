' Validates the accertamento form before it is accepted, and reads two OleDb connections for a
' sampling check of residence against the management office. CheckForm runs the checks in a fixed
' order: it shows a message box and returns False at the first failed rule, and returns True when
' all pass. For revision requests, CheckForm calls checkDate once per ticked revision category.
' CheckCapCitta is called last and only produces a warning. CheckForBraille is separate: it fills
' the shared PrestazioneBraille field and may open FrmBraille as a modal dialog.
Partial Class FrmAccertamento
    Inherits System.Windows.Forms.Form

#Region "Names"

#Region "Procedure&Functions"

    ''' <summary>
    ''' The result starts as True and is only ever turned to False by an early Return, so the caller
    ''' can proceed exactly when this returns True. Order matters: later checks such as
    ''' CheckCapCitta read cboSedGes.SelectedValue, which is guaranteed to exist only because the
    ''' management office selection is checked first.
    ''' </summary>
    Public Function CheckForm() As Boolean
        CheckForm = True
        Dim CntCoompAnagr As System.Windows.Forms.Control
        Dim ASLChecked As System.Windows.Forms.Control
        Dim TotVolChecked As Integer = 0
        Dim Num As Integer
        Num = 0

        ' The guardian check comes first, so a minor without guardian data is reported before any
        ' other missing field.
        If CheckMaggiorenne() = False Then
            MsgBox("Il richiedente è minorenne, è obbligatorio inserire i dati del tutore", MsgBoxStyle.Information)
            Return False
        End If
        If cboSedGes.SelectedIndex = -1 Then
            MsgBox("E' necessario selezionare la sede di gestione.", MsgBoxStyle.Information)
            Return False
        End If

        ' Exactly one case is expected among Riconoscimento, Aggravamento and Rivedibilità; if
        ' none is chosen, the form is rejected.
        If rdbAggr.Checked = False And rdbRic.Checked = False And rdbRiv.Checked = False Then
            MsgBox("E' necessario definire se si tratta di Riconoscimento, Aggravamento o Rivedibilità.", MsgBoxStyle.Information)
            Return False
        End If

        Dim I As Integer = 0
        Dim NChecked As Integer = 0

        'Controllo che non sia stata indicata la rivedibilita'.. in tal caso non controllo il tipo di accertamento
        'ricorrente verra' fatto un controllo per almeno 1 checkato
        If rdbAggr.Checked = True Or rdbRic.Checked = True Then
            For Each ASLChecked In gbxTipAcc.Controls

                If gbxTipAcc.Controls(I).Name.Contains("gbxsurroga") = False Then
                    If CType(ASLChecked, CheckBox).Checked = True Then
                        NChecked += 1
                    End If
                    'fine if checked
                End If
                'fine if che esclude gli item relativi alla surroga
                I += 1
            Next
            'fine for each
            If NChecked = 0 Then
                MsgBox("E' necessario selezionare almeno un tipo di accertamento.", MsgBoxStyle.Information)
                Return False
            End If
            'fine if nchecked = 0
        End If
        'Dichiarazione art.41 solo in caso di aggravamento (visible=false)
        If Me.rdbSi.Checked = False And Me.rdbNo.Checked = False And Me.gbxsurroga.Visible = True Then
            MsgBox("art. 41 Legge n.183/2010 obbligatorio. Indicare Si oppure No.", MsgBoxStyle.Information)
            Return False
        End If
        ' Outside collocamento mirato, certificate numbers are required unless the request is a
        ' revision or checkArt25() returns True. At least one TextBox in gbxCertificati must be
        ' non-blank. Every non-blank one must be exactly 11 characters after trimming:
        ' "12345678901" passes, while "1234" fails even if another box is valid.
        If CollocMir = False Then
            If rdbRiv.Checked = False And Not checkArt25() Then
                For Each CntCoompAnagr In gbxCertificati.Controls
                    If TypeOf CntCoompAnagr Is TextBox Then
                        If CType(CntCoompAnagr, TextBox).Text.Trim <> "" Then Num += 1
                    End If
                Next

                If Num = 0 Then
                    MsgBox("E' necessario inserire almeno un numero di certificato.", MsgBoxStyle.Information)
                    Return False
                Else
                    Num = 0
                    For Each CntCoompAnagr In gbxCertificati.Controls
                        If TypeOf CntCoompAnagr Is TextBox Then
                            If CType(CntCoompAnagr, TextBox).Text.Trim <> "" Then
                                If CType(CntCoompAnagr, TextBox).Text.Trim.Length <> 11 Then
                                    Num += 1
                                End If
                            End If
                        End If
                    Next
                    If Num > 0 Then
                        MsgBox("I numeri di certificato devono essere composti da 11 caratteri.", MsgBoxStyle.Information)
                        Return False
                    End If
                End If
            End If
        Else
            ' In the collocamento mirato branch, an invalidity percentage is validated only when
            ' chkInvCivColloc is ticked. Then one of Verbale or Sentenza must be chosen, its date
            ' must be valid, and an ASL office must be selected.
            If CheckForm = True Then
                If Me.chkInvCivColloc.Checked Then
                    If Me.txtInvCivPerc.Text.Trim = "0" Or IsNumeric(Me.txtInvCivPerc.Text.Trim) = True Then
                        'OK
                    Else
                        MsgBox("Percentuale non inserita correttamente!", MsgBoxStyle.Information)
                        Return False
                    End If
                    ' The accepted range is 1 to 100: "0" passes the numeric check above but is
                    ' rejected here by <= 0, and "101" is rejected by > 100.
                    If CInt(Me.txtInvCivPerc.Text) <= 0 Or CInt(Me.txtInvCivPerc.Text) > 100 Then
                        MsgBox("La percentuale deve essere indicata con un numero compreso tra 0 e 100!", MsgBoxStyle.Information)
                        Return False
                    End If
                End If
                If rdbVerbale.Checked = False And rdbSentenza.Checked = False Then
                    MsgBox("E' necessario indicare una voce tra Sentenza e Verbale nei dettagli del Collocamento Mirato.", MsgBoxStyle.Information)
                    Return False
                End If
                If Me.rdbVerbale.Checked = True Then
                    If Not IsDate(Me.mskDatVerb.Text) Then
                        'non è corretta la data del verbale
                        MsgBox("La data del verbale non risulta corretta.", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                End If

                ' A blank sentence mask passes this first test, but the check that follows
                ' requires a valid date whenever Sentenza is chosen. In practice the sentence date
                ' is mandatory in this branch.
                If Me.rdbSentenza.Checked = True Then
                    If Me.mskDatSent.Text.Replace("/", "").Trim <> "" Then
                        If Not IsDate(Me.mskDatSent.Text) Then
                            MsgBox("La data sentenza non risulta corretta.", MsgBoxStyle.Exclamation)
                            Return False
                        End If
                    End If
                End If
                'Aggiunto 22/01/2016
                If Me.rdbSentenza.Checked = True And Not IsDate(Me.mskDatSent.Text) Then
                    MsgBox("La data sentenza non risulta corretta.", MsgBoxStyle.Exclamation)
                    Return False
                ElseIf cboASL.SelectedIndex = -1 Then
                    MsgBox("E' necessario indicare una sede ASL.", MsgBoxStyle.Exclamation)
                    Return False
                End If
            End If
        End If

        If Me.rdbRiv.Checked = True Then
            If Me.chkInvRiv.Checked = True Then
                ' The revision percentage is rejected both for "0" and for any text that IsNumeric
                ' does not accept. The following check then limits it to 1..100.
                If Me.txtpercRiv.Text.Trim = "0" Or Not (Me.txtpercRiv.Text.Trim = "0" OrElse IsNumeric(Me.txtpercRiv.Text.Trim) = True) Then
                    MsgBox("Percentuale non inserita correttamente!", MsgBoxStyle.Information)
                    Return False
                End If
                If CInt(Me.txtpercRiv.Text) <= 0 Or CInt(Me.txtpercRiv.Text) > 100 Then
                    MsgBox("La percentuale deve essere indicata con un numero compreso tra 0 e 100!", MsgBoxStyle.Information)
                    Return False
                End If
            End If
            ' Each ticked revision category is checked separately through checkDate. It passes
            ' that category's verbale date, revision date, type code, Verbale radio and sentence
            ' date. The first category that fails stops the validation.
            If Me.chkInvRiv.Checked = True Then
                If Not checkDate(Me.mskDatVerInvRiv.Text, Me.mskDatScaInvRiv.Text, "INV", Me.rdbVerInv.Checked, Me.mskDatSenInvRiv.Text) Then
                    Return False
                End If
            End If
            If Me.chkCiecoRiv.Checked = True Then
                If Not checkDate(Me.mskDatVerCieRiv.Text, Me.mskDatScaCieRiv.Text, "CIE", Me.rdbVerCie.Checked, Me.mskDatSenCieRiv.Text) Then
                    Return False
                End If
            End If
            If Me.chkSordoRiv.Checked = True Then
                If Not checkDate(Me.mskDatVerSorRiv.Text, Me.mskDatScaSorRiv.Text, "SOR", Me.rdbVerSor.Checked, Me.mskDatSenSorRiv.Text) Then
                    Return False
                End If
            End If
            If Me.chkHandRiv.Checked = True Then
                If Not checkDate(Me.mskDatVerHanRiv.Text, Me.mskDatScaHanRiv.Text, "HAN", Me.rdbVerHan.Checked, Me.mskDatSenHanRiv.Text) Then
                    Return False
                End If
            End If
            If Me.chkDisabRiv.Checked = True Then
                If Not checkDate(Me.mskDatVerDisRiv.Text, Me.mskDatScaDisRiv.Text, "DIS", Me.rdbVerDis.Checked, Me.mskDatSenDisRiv.Text) Then
                    Return False
                End If
            End If
        End If

        ' Twelve half-day slots, morning and afternoon from Monday to Saturday, are counted. Up to
        ' 6 ticked slots are accepted: ticking Monday to Wednesday fully gives 6 and passes, and
        ' adding Thursday morning gives 7 and is rejected.
        If Me.Lunedi_Mattina.Checked = True Then
            TotVolChecked += 1
        End If
        If Me.Lunedi_Pomeriggio.Checked = True Then
            TotVolChecked += 1
        End If
        If Me.Martedi_Mattina.Checked = True Then
            TotVolChecked += 1
        End If
        If Me.Martedi_Pomeriggio.Checked = True Then
            TotVolChecked += 1
        End If
        If Me.Mercoledi_Mattina.Checked = True Then
            TotVolChecked += 1
        End If
        If Me.Mercoledi_Pomeriggio.Checked = True Then
            TotVolChecked += 1
        End If
        If Me.Giovedi_Mattina.Checked = True Then
            TotVolChecked += 1
        End If
        If Me.Giovedi_Pomeriggio.Checked = True Then
            TotVolChecked += 1
        End If
        If Me.Venerdi_Mattina.Checked = True Then
            TotVolChecked += 1
        End If
        If Me.Venerdi_Pomeriggio.Checked = True Then
            TotVolChecked += 1
        End If
        If Me.Sabato_Mattina.Checked = True Then
            TotVolChecked += 1
        End If
        If Me.Sabato_Pomeriggio.Checked = True Then
            TotVolChecked += 1
        End If
        If TotVolChecked > 6 Then
            MsgBox("Non è possibile escludere più di 3 giorni per settimana.", MsgBoxStyle.Information)
            Return False
        End If


        ' CntSel counts the seven category check boxes, both the plain and the collocamento ones.
        ' It is used only below, when chkColloc is ticked, to require at least one of them.
        Dim CntSel As Integer
        CntSel = 0
        If chkSordo.Checked = True Then
            CntSel = CntSel + 1
        End If
        If chkCieco.Checked = True Then
            CntSel = CntSel + 1
        End If
        If chkInvCiv.Checked = True Then
            CntSel = CntSel + 1
        End If
        If chkhand.Checked = True Then
            CntSel = CntSel + 1
        End If
        If Me.chkInvCivColloc.Checked = True Then
            CntSel = CntSel + 1
        End If
        If Me.chkCiecoColloc.Checked = True Then
            CntSel = CntSel + 1
        End If
        If Me.chkSordoColloc.Checked = True Then
            CntSel = CntSel + 1
        End If

        ' AndAlso makes the percentage parse only when chkInvCivColloc is ticked. A value that
        ' parses to zero, such as "0" or "0.0", is refused.
        If Me.chkInvCivColloc.Checked = True AndAlso Decimal.Parse(Me.txtInvCivPerc.Text.Trim) = 0 Then
            MsgBox("E' necessario che si indichi la percentuale di invalidità.", MsgBoxStyle.Information)
            Return False
        End If

        If Me.chkColloc.Checked = True Then
            If CntSel = 0 Then
                MsgBox("Per il tipo di accertamento ""Collocamento mirato L.68/99"" è necessario che " & _
                       "si selezioni un accertamento tra Invalido, Sordo o Cieco.", MsgBoxStyle.Information)
                Return False
            End If
        End If
        'Controllo a campione per verificare la coerenza tra la sede di gestione e la cittadinanza
        If CheckCapCitta() = False Then
            MsgBox("Il cap di residenza non coincide con la scelta della sede di gestione. L'acquisizione non verrà sospesa.", MsgBoxStyle.Exclamation)
        End If

    End Function

    ''' <summary>
    ''' Returns True when the selected management office lists the applicant's postal code. It reads
    ''' the cap of the 'R0' subject of the current practice from Cn_Domande, keyed by year,
    ''' patronato, office and practice number from gLOBALI. It then counts rows in cap_sedi_new on
    ''' Cn_Decod for the selected office and that cap. A count of zero, or no row, gives False.
    ''' </summary>
    Public Function CheckCapCitta() As Boolean
        Dim Cit As String = ""
        Dim rdrCheck As OleDb.OleDbDataReader
        Dim cmdCheck As OleDb.OleDbCommand
        Dim strSql As String

        strSql = "select cap from Dati_Soggetto where anno = ? and Cod_Patronato = ? " & _
                     "  and Cod_Ufficio = ? " & _
                     " and Num_Pratica = ? and Tipologia_soggetto ='R0' "
        cmdCheck = New OleDb.OleDbCommand(strSql, gLOBALI.Cn_Domande)
        ' OleDb binds "?" placeholders by position, not by name, so these parameters must stay in
        ' the same order as the placeholders in strSql.
        cmdCheck.Parameters.AddWithValue("@anno", CInt(gLOBALI.Glob_AnnoCorrente))
        cmdCheck.Parameters.AddWithValue("@patronato", gLOBALI.Glob_CodicePatronato)
        cmdCheck.Parameters.AddWithValue("@ufficio", gLOBALI.Glob_CodiceUfficio)
        cmdCheck.Parameters.AddWithValue("@pratica", gLOBALI.Glob_NumeroDomanda)

        rdrCheck = cmdCheck.ExecuteReader
        ' Only the first matching row is read. If no row exists or cap is DBNull, Cit keeps its
        ' initial value and is still passed to the second query.
        If rdrCheck.Read = True AndAlso rdrCheck.HasRows = True Then
            If IsDBNull(rdrCheck(0)) = False Then
                Cit = rdrCheck(0).ToString
            End If
        End If
        ' The first reader is closed before cmdCheck is replaced and a second reader is opened.
        rdrCheck.Close()
        strSql = "select count (*) from cap_sedi_new where sede_prov = ?  and cap = ?"
        cmdCheck = New OleDb.OleDbCommand(strSql, gLOBALI.Cn_Decod)
        ' SelectedValue is read without a null test; CheckForm has already ensured that cboSedGes
        ' has a selection before calling this.
        cmdCheck.Parameters.AddWithValue("@sede", Me.cboSedGes.SelectedValue.ToString)
        cmdCheck.Parameters.AddWithValue("@cap", Cit)

        rdrCheck = cmdCheck.ExecuteReader
        ' The count comes back in column 0. Any non-zero count, even from several matching rows,
        ' is treated as a match.
        If rdrCheck.Read = True AndAlso rdrCheck(0) <> 0 Then
            rdrCheck.Close()
            Return True
        Else
            rdrCheck.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Validates the dates for one revision category. Tipo chooses the label used in messages and
    ''' the category's Verbale/Sentenza radio pair, which must have at least one choice. The
    ''' revision date is optional but must be a valid date if anything besides slashes and spaces is
    ''' typed. If CheckVerbale is False, the sentence date is checked the same optional way. If it
    ''' is True, the verbale date is mandatory and cannot be later than Date.Now.
    ''' </summary>
    Private Function checkDate(ByVal DataVerbale As String, ByVal DataScadenza As String, ByVal Tipo As String, ByVal CheckVerbale As Boolean, ByVal DataSentenza As String) As Boolean
        Dim DatChecked As Boolean
        DatChecked = True
        Dim TipInv As String

        Select Case Tipo
            Case "INV"
                TipInv = "Invalido Civile"
                If Not Me.rdbVerInv.Checked And Not Me.rdbSenInv.Checked Then
                    DatChecked = False
                End If
            Case "CIE"
                TipInv = "Cieco Civile"
                If Not Me.rdbVerCie.Checked And Not Me.rdbSenCie.Checked Then
                    DatChecked = False
                End If
            Case "SOR"
                TipInv = "Sordo Civile"
                If Not Me.rdbVerSor.Checked And Not Me.rdbSenSor.Checked Then
                    DatChecked = False
                End If
            Case "HAN"
                TipInv = "Portatore di Handicap"
                If Not Me.rdbVerHan.Checked And Not Me.rdbSenHan.Checked Then
                    DatChecked = False
                End If
            Case "DIS"
                TipInv = "Disabile"
                If Not Me.rdbVerDis.Checked And Not Me.rdbSenDis.Checked Then
                    DatChecked = False
                End If
        End Select


        ' This test comes before any date test, so a category with neither Sentenza nor Verbale
        ' chosen is reported without looking at its dates.
        If DatChecked = False Then
            MsgBox("Per la categoria " & TipInv & " è necessario indicare almeno una voce tra Sentenza e Verbale.", MsgBoxStyle.Exclamation)
            Return False
        End If


        ' Replacing "/" and trimming turns an untouched date mask into "", so an empty mask is
        ' accepted. Text like "31/02/2020" is not empty and fails IsDate.
        If DataScadenza.Replace("/", "").Trim <> "" And Not IsDate(DataScadenza) Then
            MsgBox("Per la categoria " & TipInv & " la data di revisione non risulta corretta.", MsgBoxStyle.Exclamation)
            Return False
        End If
        If Not CheckVerbale Then
            If DataSentenza.Replace("/", "").Trim <> "" And Not IsDate(DataSentenza) Then
                MsgBox("Per la categoria " & TipInv & " la data della sentenza non risulta corretta.", MsgBoxStyle.Exclamation)
                Return False
            End If
        Else
            If Not IsDate(DataVerbale) Then
                MsgBox("Per la categoria " & TipInv & " la data del verbale è obbligatoria e non risulta inserita correttamente.", MsgBoxStyle.Exclamation)
                Return False
            ElseIf CDate(DataVerbale) > Date.Now Then
                MsgBox("Per la categoria " & TipInv & " la data del verbale non può essere successiva alla data odierna.", MsgBoxStyle.Exclamation)
                Return False
            End If

        End If

        Return True
    End Function


    ''' <summary>
    ''' Each later tick overwrites PrestazioneBraille, so when several are ticked the last one wins:
    ''' "2" over "1" over "0". When none is ticked the value stays "". When one is ticked,
    ''' FrmBraille opens modal to set the Braille choice. The function always returns True.
    ''' </summary>
    Private Function CheckForBraille() As Boolean
        ' The field is reset on every call, so a value from an earlier call is cleared when none
        ' of the three boxes is ticked now.
        PrestazioneBraille = ""
        If chkCieco.Checked = True Then
            PrestazioneBraille = "0"
            ' Each ticked box pre-fills FrmBraille's mail field with AnagraficaMail before the
            ' dialog can be shown.
            FrmBraille.TxtMailBraille.Text = AnagraficaMail
        End If
        If chkCiecoColloc.Checked = True Then
            PrestazioneBraille = "1"
            FrmBraille.TxtMailBraille.Text = AnagraficaMail
        End If
        If chkCiecoRiv.Checked = True Then
            PrestazioneBraille = "2"
            FrmBraille.TxtMailBraille.Text = AnagraficaMail
        End If
        If PrestazioneBraille <> "" Then FrmBraille.ShowDialog()

        Return True

    End Function

#End Region

#End Region

End Class
