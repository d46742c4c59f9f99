' Saves the assessment form to the database when the save button is clicked. It runs three
' validations, then turns each checkbox and radio button into an "S"/"N" or code flag and each
' masked date into text, with a fixed default date when the field is blank. It then updates the
' dati_domanda row identified by the four Glob_ key values. Next it updates the matching
' dati_visita weekly-availability row, or inserts one through INSERISCIDatiVisita when
' VisitaEsistente says there is none. Both commands share the Cn_Domande connection, and btnNext
' is enabled only when every step succeeds.
Imports System.Data.OleDb

Partial Public Class FrmAccertamento
    Inherits System.Windows.Forms.Form

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click

        ' The three checks run in this order, and any one returning False ends the handler before
        ' a flag is computed or a row is touched. CheckForBraille runs before the Braille members
        ' are read further down.
        If CheckForm() = False Then Exit Sub

        If CheckLegge68Anni() = False Then Exit Sub

        If CheckForBraille() = False Then Exit Sub

        ' Both commands use the Cn_Domande connection and the code never opens it, so it must
        ' already be open when the button is clicked or ExecuteNonQuery throws inside the Try. cmd
        ' writes the application row and cmd2 the visit row.
        Dim cmd As New OleDbCommand
        cmd.Connection = Cn_Domande

        Dim cmd2 As New OleDbCommand
        cmd2.Connection = Cn_Domande

        ' Every flag starts at "N" and only becomes "S" when its control is checked. An unchecked
        ' box is therefore always saved as "N", never as blank.
        Dim no_CiecoCiv As String = "N"
        Dim No_Braille As String = "N"

        Dim no_CiecoColl As String = "N"
        Dim No_BrailleColl As String = "N"

        Dim no_CiecoRiv As String = "N"
        Dim No_BrailleRiv As String = "N"

        Dim no_InvRiv As String = "N"
        Dim No_SordoRiv As String = "N"
        Dim No_HandiRiv As String = "N"
        Dim No_InsegnSostRiv As String = "N"

        '** Jira 432 - Gestione possibilità Rivisitazione Disabili
        Dim No_DisabRiv As String = "N"

        ' Stays empty unless one of rdbAggr, rdbRic or rdbRiv is checked below.
        Dim Flag_Ric_Agg As String = ""
        Dim InvCivColl As String = "N"

        ' Saved as "0" unless the rdbSi branch further down hands it to CheckSurroga.
        Dim Indice_Surroga As String = "0"

        Dim No_InvCiv As String = "N"
        Dim No_Sordo As String = "N"
        Dim No_Handicap As String = "N"
        Dim No_InsSostegno As String = "N"
        Dim No_Collocabilita As String = "N"
        Dim No_MinPsi As String = "N"
        Dim No_MinPsiRiv As String = "N"
        Dim no_invcivColloc As String = "N"
        Dim no_minpsiColloc As String = "N"
        Dim no_SordoColloc As String = "N"
        ' Every date starts at this fixed default and keeps it when its masked box holds only
        ' separators, so the UPDATE always receives a date string rather than a blank mask.
        Dim datVerb As String = "01/01/1900"
        Dim datScadInvRiv As String = "01/01/1900"
        Dim datVerInvRiv As String = "01/01/1900"

        Dim datVerCieRiv As String = "01/01/1900"
        Dim datScaCieRiv As String = "01/01/1900"

        Dim datVerSorRiv As String = "01/01/1900"
        Dim datScaSorRiv As String = "01/01/1900"

        Dim datVerHanRiv As String = "01/01/1900"
        Dim datScaHanRiv As String = "01/01/1900"

        Dim datVerDisRiv As String = "01/01/1900"
        Dim datScaDisRiv As String = "01/01/1900"

        Dim datSenInvRiv As String = "01/01/1900"
        Dim datSenCieRiv As String = "01/01/1900"
        Dim datSenSorRiv As String = "01/01/1900"
        Dim datSenHanRiv As String = "01/01/1900"
        Dim datSenDisRiv As String = "01/01/1900"
        Dim datSent As String = "01/01/1900"

        ' These six flags get no initial value, but each If/Else further down assigns "S" or "N"
        ' before they are used.
        Dim FlagSentenza As String
        Dim FlagSenInv As String
        Dim FlagSenCie As String
        Dim FlagSenSor As String
        Dim FlagSenHan As String
        Dim FlagSenDis As String

        If chkCieco.Checked = True Then no_CiecoCiv = "S"
        ' When the Braille check is off, the matching mail flag member is forced to "N". The saved
        ' mail flag therefore cannot be "S" without its check. This also changes form-level state
        ' that stays changed after the save.
        If Accertamento_CheckBraille = True Then
            No_Braille = "S"
        Else
            No_Braille = "N"
            Accertamento_MailBraille = "N"
        End If

        ' The same pairing is applied to the targeted-placement Braille check and its mail flag.
        If CollocMirato_CheckBraille = True Then
            No_BrailleColl = "S"
        Else
            No_BrailleColl = "N"
            CollocMirato_MailBraille = "N"
        End If

        '** Jira 433 - Rivisitazione CheckBraille
        If Rived_CheckBraille = True Then
            No_BrailleRiv = "S"
        Else
            No_BrailleRiv = "N"
            Rived_MailBraille = "N"
        End If

        If chkSordo.Checked = True Then No_Sordo = "S"
        ' CheckSurroga is called only when rdbSi is checked. Otherwise Indice_Surroga keeps its
        ' "0" default.
        If rdbSi.Checked = True Then 'Aggiunto Chiamata in conseguenza di Mevis 23649
            CheckSurroga(Indice_Surroga)
        End If
        If chkhand.Checked = True Then No_Handicap = "S"

        If ChkInsSostegno.Checked = True Then No_InsSostegno = "S"
        If chkColloc.Checked = True Then InvCivColl = "S"
        If chkInvCiv.Checked = True Then No_InvCiv = "S"
        If chkMinPsi.Checked = True Then No_MinPsi = "S"
        If chkCiecoColloc.Checked = True Then no_CiecoColl = "S"
        If chkSordoColloc.Checked = True Then no_SordoColloc = "S"
        If chkInvCivColloc.Checked = True Then no_invcivColloc = "S"
        If chkMinPsiColloc.Checked = True Then no_minpsiColloc = "S"
        If chkInvRiv.Checked = True Then no_InvRiv = "S"
        If chkMinpsiRiv.Checked = True Then No_MinPsiRiv = "S"
        If chkCiecoRiv.Checked = True Then no_CiecoRiv = "S"
        If chkSordoRiv.Checked = True Then No_SordoRiv = "S"
        If chkHandRiv.Checked = True Then No_HandiRiv = "S"
        If ChkInsSostegnoRiv.Checked = True Then No_InsegnSostRiv = "S"
        If chkDisabRiv.Checked = True Then No_DisabRiv = "S"
        ' Each radio is tested separately, so if more than one were checked the later test would
        ' win. For example, rdbRiv checked gives "2", and no radio checked leaves "".
        If rdbAggr.Checked = True Then Flag_Ric_Agg = "0"
        If rdbRic.Checked = True Then Flag_Ric_Agg = "1"
        If rdbRiv.Checked = True Then Flag_Ric_Agg = "2"
        ' Removing the slashes and trimming detects an untouched mask. For example, "  /  /"
        ' becomes "" and keeps the default, while "15/03/2020" is stored trimmed as typed. The
        ' text is not parsed here, so any malformed date is left to the database.
        If mskDatVerb.Text.Replace("/", "").Trim <> "" Then datVerb = mskDatVerb.Text.Trim
        If mskDatVerInvRiv.Text.Replace("/", "").Trim <> "" Then datVerInvRiv = mskDatVerInvRiv.Text.Trim
        If mskDatScaInvRiv.Text.Replace("/", "").Trim <> "" Then datScadInvRiv = mskDatScaInvRiv.Text.Trim
        If mskDatVerCieRiv.Text.Replace("/", "").Trim <> "" Then datVerCieRiv = mskDatVerCieRiv.Text.Trim
        If mskDatScaCieRiv.Text.Replace("/", "").Trim <> "" Then datScaCieRiv = mskDatScaCieRiv.Text.Trim
        If mskDatVerSorRiv.Text.Replace("/", "").Trim <> "" Then datVerSorRiv = mskDatVerSorRiv.Text.Trim
        If mskDatScaSorRiv.Text.Replace("/", "").Trim <> "" Then datScaSorRiv = mskDatScaSorRiv.Text.Trim
        If mskDatVerHanRiv.Text.Replace("/", "").Trim <> "" Then datVerHanRiv = mskDatVerHanRiv.Text.Trim
        If mskDatScaHanRiv.Text.Replace("/", "").Trim <> "" Then datScaHanRiv = mskDatScaHanRiv.Text.Trim
        If mskDatVerDisRiv.Text.Replace("/", "").Trim <> "" Then datVerDisRiv = mskDatVerDisRiv.Text.Trim
        If mskDatScaDisRiv.Text.Replace("/", "").Trim <> "" Then datScaDisRiv = mskDatScaDisRiv.Text.Trim

        If mskDatSenInvRiv.Text.Replace("/", "").Trim <> "" Then datSenInvRiv = mskDatSenInvRiv.Text.Trim
        If mskDatSenCieRiv.Text.Replace("/", "").Trim <> "" Then datSenCieRiv = mskDatSenCieRiv.Text.Trim
        If mskDatSenSorRiv.Text.Replace("/", "").Trim <> "" Then datSenSorRiv = mskDatSenSorRiv.Text.Trim
        If mskDatSenDisRiv.Text.Replace("/", "").Trim <> "" Then datSenDisRiv = mskDatSenDisRiv.Text.Trim
        If mskDatSenHanRiv.Text.Replace("/", "").Trim <> "" Then datSenHanRiv = mskDatSenHanRiv.Text.Trim
        '** Jira 436 - Aggiunta Rivisitazione Sentenza
        If mskDatSent.Text.Replace("/", "").Trim <> "" Then datSent = mskDatSent.Text.Trim
        ' Each sentence radio maps to "S" when checked and "N" otherwise, so these flags are never
        ' left empty.
        If rdbSentenza.Checked = True Then FlagSentenza = "S" Else FlagSentenza = "N"
        If rdbSenInv.Checked = True Then FlagSenInv = "S" Else FlagSenInv = "N"
        If rdbSenCie.Checked = True Then FlagSenCie = "S" Else FlagSenCie = "N"
        If rdbSenSor.Checked = True Then FlagSenSor = "S" Else FlagSenSor = "N"
        If rdbSenHan.Checked = True Then FlagSenHan = "S" Else FlagSenHan = "N"
        If rdbSenDis.Checked = True Then FlagSenDis = "S" Else FlagSenDis = "N"

        Try
            ' The UPDATE targets one application row by year, patronage code, office and
            ' application number. It rewrites every assessment, targeted-placement, revision and
            ' Braille column together, so fields not shown on the form are overwritten with the
            ' defaults computed above.
            cmd.CommandText = "update dati_domanda " & _
                                " set Cod_Sede_INPS=@Cod_Sede_INPS," & _
                                "Accertamento_InvCiv=@Accertamento_InvCiv," & _
                                "Accertamento_CiecoCiv=@Accertamento_CiecoCiv," & _
                                "Accertamento_SordoCiv=@Accertamento_SordoCiv," & _
                                "Indice_Surroga=@Indice_Surroga," & _
                                "Accertamento_Handicap=@Accertamento_Handicap," & _
                                "Accertamento_Ins_Sostegno=@Accertamento_Ins_Sostegno," & _
                                "Accertamento_CollocMirato=@Accertamento_CollocMirato," & _
                                "Flag_Ric_Agg=@Flag_Ric_Agg," & _
                                "Cognome_Richiedente = @Cognome_Richiedente, " & _
                                "CF_Richiedente = @CF_Richiedente, " & _
                                "Cod_Certif_Medico1=@Cod_Certif_Medico1," & _
                                "Cod_Certif_Medico2=@Cod_Certif_Medico2," & _
                                "Cod_Certif_Medico3=@Cod_Certif_Medico3," & _
                                "Cod_Certif_Medico4=@Cod_Certif_Medico4," & _
                                "Cod_Certif_Medico5=@Cod_Certif_Medico5, " & _
                                "Accertamento_MinPsi=@Accertamento_MinPsi, " & _
                                "CollocMirato_InvCiv=@CollocMirato_InvCiv, " & _
                                "CollocMirato_MinPsi=@CollocMirato_MinPsi, " & _
                                "CollocMirato_Sordo=@CollocMirato_Sordo, " & _
                                "CollocMirato_Cieco=@CollocMirato_Cieco, " & _
                                "Percentuale=@Percentuale, " & _
                                "Num_Verbale=@Num_Verbale, " & _
                                "Data_Verbale=@Data_Verbale, " & _
                                "Flag_Ric_Colloc=@Flag_Ric_Colloc, " & _
                                "CodiceASL=@CodiceASL, " & _
                                "ProvASL=@ProvASL, " & _
                                "Data_Sentenza=@Data_Sentenza, " & _
                                "Flag_Sentenza=@Flag_Sentenza, " & _
                                "Rived_InvCiv=@Rived_InvCiv, " & _
                                "Rived_InvCivPerc=@Rived_InvCivPerc, " & _
                                "Rived_MinPsi=@Rived_MinPsi, " & _
                                "Rived_InvCiv_Verb=@Rived_InvCiv_Verb, " & _
                                "Rived_InvCiv_DatVerb=@Rived_InvCiv_DatVerb, " & _
                                "Rived_InvCiv_DatScad=@Rived_InvCiv_DatScad, " & _
                                "Rived_CiecoCiv=@Rived_CiecoCiv, " & _
                                "Rived_Cieco_Verb=@Rived_Cieco_Verb, " & _
                                "Rived_Cieco_DatVerb=@Rived_Cieco_DatVerb, " & _
                                "Rived_Cieco_DatScad=@Rived_Cieco_DatScad, " & _
                                "Rived_SordoCiv=@Rived_SordoCiv, " & _
                                "Rived_Sordo_Verb=@Rived_Sordo_Verb, " & _
                                "Rived_Sordo_DatVerb=@Rived_Sordo_DatVerb, " & _
                                "Rived_Sordo_DatScad=@Rived_Sordo_DatScad, " & _
                                "Rived_Handicap=@Rived_Handicap, " & _
                                "Rived_Ins_Sostegno=@Rived_Ins_Sostegno, " & _
                                "Rived_Hand_Verb=@Rived_Hand_Verb, " & _
                                "Rived_Hand_DatVerb=@Rived_Hand_DatVerb, " & _
                                "Rived_Hand_DatScad=@Rived_Hand_DatScad, " & _
                                "Rived_Disab=@Rived_Disab, " & _
                                "Rived_Disab_Verb=@Rived_Disab_Verb, " & _
                                "Rived_Disab_DatVerb=@Rived_Disab_DatVerb, " & _
                                "Rived_Disab_DatScad=@Rived_Disab_DatScad, " & _
                                "Rived_InvCiv_DatSent=@Rived_InvCiv_DatSent, " & _
                                "Rived_InvCiv_FlagSent=@Rived_InvCiv_FlagSent, " & _
                                "Rived_Cieco_DatSent=@Rived_Cieco_DatSent, " & _
                                "Rived_Cieco_FlagSent=@Rived_Cieco_FlagSent, " & _
                                "Rived_Sordo_DatSent=@Rived_Sordo_DatSent, " & _
                                "Rived_Sordo_FlagSent=@Rived_Sordo_FlagSent, " & _
                                "Rived_Hand_DatSent=@Rived_Hand_DatSent, " & _
                                "Rived_Hand_FlagSent=@Rived_Hand_FlagSent, " & _
                                "Rived_Disab_DatSent=@Rived_Disab_DatSent, " & _
                                "Rived_Disab_FlagSent=@Rived_Disab_FlagSent, " & _
                                "Accertamento_CheckBraille=@Accertamento_CheckBraille, " & _
                                "Accertamento_MailBraille=@Accertamento_MailBraille, " & _
                                "CollocMirato_CheckBraille=@CollocMirato_CheckBraille, " & _
                                "CollocMirato_MailBraille=@CollocMirato_MailBraille, " & _
                                "Rived_CheckBraille=@Rived_CheckBraille, " & _
                                "Rived_MailBraille=@Rived_MailBraille " & _
                                " where " & _
                                " anno = @anno and " & _
                                "Cod_PatrAss = @Cod_PatrAss  and " & _
                                "Cod_Ufficio = @Cod_Ufficio and " & _
                                "Num_Domanda = @Num_Domanda "
            cmd.Parameters.Clear()
            ' OleDb binds parameters by position, not by name. Each AddWithValue call must
            ' therefore follow the exact order of the placeholders in the SQL text above, and
            ' inserting a column in one place but not the other shifts every later value.
            cmd.Parameters.AddWithValue("@Cod_Sede_INPS", getValue(cboSedGes.SelectedValue, Nothing))
            cmd.Parameters.AddWithValue("@Accertamento_InvCiv", getValue(No_InvCiv, Nothing))
            cmd.Parameters.AddWithValue("@Accertamento_CiecoCiv", getValue(no_CiecoCiv, Nothing))
            cmd.Parameters.AddWithValue("@Accertamento_SordoCiv", getValue(No_Sordo, Nothing))
            cmd.Parameters.AddWithValue("@Indice_Surroga", getValue(Indice_Surroga, Nothing))
            cmd.Parameters.AddWithValue("@Accertamento_Handicap", getValue(No_Handicap, Nothing))
            cmd.Parameters.AddWithValue("@Accertamento_Ins_Sostegno", getValue(No_InsSostegno, Nothing))
            cmd.Parameters.AddWithValue("@Accertamento_CollocMirato", getValue(InvCivColl, Nothing))
            cmd.Parameters.AddWithValue("@Flag_Ric_Agg", getValue(Flag_Ric_Agg, Nothing))
            ' The applicant's surname and tax code are taken from the display text boxes and
            ' written back with the rest of the row.
            cmd.Parameters.AddWithValue("@Cognome_Richiedente", getValue(txtDisplayCog.Text, Nothing))
            cmd.Parameters.AddWithValue("@CF_Richiedente", getValue(txtDisplaycodfisc.Text, Nothing))
            cmd.Parameters.AddWithValue("@Cod_Certif_Medico1", getValue(txtNumCer.Text, Nothing))
            cmd.Parameters.AddWithValue("@Cod_Certif_Medico2", getValue(txtnumcer2.Text, Nothing))
            cmd.Parameters.AddWithValue("@Cod_Certif_Medico3", getValue(txtnumcer3.Text, Nothing))
            cmd.Parameters.AddWithValue("@Cod_Certif_Medico4", getValue(txtnumcer4.Text, Nothing))
            cmd.Parameters.AddWithValue("@Cod_Certif_Medico5", getValue(txtnumcer5.Text, Nothing))
            cmd.Parameters.AddWithValue("@Accertamento_MinPsi", getValue(No_MinPsi, Nothing))
            ' CollocMir selects the source of the targeted-placement block. When it is True the
            ' values come from the form; otherwise fixed "N", zero, empty and default-date values
            ' are bound. Both branches add the same twelve parameters in the same order, which
            ' keeps the positional binding intact.
            If CollocMir = True Then
                cmd.Parameters.AddWithValue("@CollocMirato_InvCiv", getValue(no_invcivColloc, Nothing))
                cmd.Parameters.AddWithValue("@CollocMirato_MinPsi", getValue(no_minpsiColloc, Nothing))
                cmd.Parameters.AddWithValue("@CollocMirato_Sordo", getValue(no_SordoColloc, Nothing))
                cmd.Parameters.AddWithValue("@CollocMirato_Cieco", getValue(no_CiecoColl, Nothing))
                ' CInt runs on the trimmed text, so a blank or non-numeric percentage throws here.
                ' The Catch then reports the error and nothing has been written yet.
                cmd.Parameters.AddWithValue("@Percentuale", getValue(CInt(txtInvCivPerc.Text.Trim), Nothing))
                cmd.Parameters.AddWithValue("@Num_Verbale", getValue(Nothing, Nothing))
                cmd.Parameters.AddWithValue("@Data_Verbale", getValue(datVerb, Nothing))
                ' Flag_Ric_Colloc is written as a literal "S" in this branch and "N" in the other,
                ' so it mirrors CollocMir at save time.
                cmd.Parameters.AddWithValue("@Flag_Ric_Colloc", "S")
                cmd.Parameters.AddWithValue("@CodiceASL", getValue(cboASL.SelectedValue, Nothing))
                cmd.Parameters.AddWithValue("@ProvASL", getValue(cboProvASL.SelectedValue, Nothing))
                cmd.Parameters.AddWithValue("@Data_Sentenza", getValue(datSent, Nothing))
                cmd.Parameters.AddWithValue("@Flag_Sentenza", getValue(FlagSentenza, Nothing))
            Else
                ' With targeted placement off, all four targeted-placement disability flags are
                ' written as "N", whatever the matching checkboxes show.
                cmd.Parameters.AddWithValue("@CollocMirato_InvCiv", "N")
                cmd.Parameters.AddWithValue("@CollocMirato_MinPsi", "N")
                cmd.Parameters.AddWithValue("@CollocMirato_Sordo", "N")
                cmd.Parameters.AddWithValue("@CollocMirato_Cieco", "N")
                cmd.Parameters.AddWithValue("@Percentuale", getValue(0, Nothing))
                cmd.Parameters.AddWithValue("@Num_Verbale", getValue("", Nothing))
                cmd.Parameters.AddWithValue("@Data_Verbale", getValue("01/01/1900", Nothing))
                cmd.Parameters.AddWithValue("@Flag_Ric_Colloc", "N")
                cmd.Parameters.AddWithValue("@CodiceASL", getValue("", Nothing))
                cmd.Parameters.AddWithValue("@ProvASL", getValue("", Nothing))
                cmd.Parameters.AddWithValue("@Data_Sentenza", getValue("01/01/1900", Nothing))
                cmd.Parameters.AddWithValue("@Flag_Sentenza", getValue(Nothing, Nothing))
            End If

            ' A blank revision percentage is saved as "0". Any other text is passed on as a string
            ' without numeric conversion, unlike the CInt used for Percentuale.
            Dim PercRIV As String
            If txtpercRiv.Text.Trim = "" Then
                PercRIV = "0"
            Else
                PercRIV = txtpercRiv.Text.Trim
            End If

            ' The revision block binds the flag, verbal number, verbal date and expiry date for
            ' each category in the order of the SQL. Every *_Verb column receives
            ' getValue(Nothing, Nothing).
            cmd.Parameters.AddWithValue("@Rived_InvCiv", getValue(no_InvRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_InvCivPerc", getValue(PercRIV, Nothing))
            cmd.Parameters.AddWithValue("@Rived_MinPsi", getValue(No_MinPsiRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_InvCiv_Verb", getValue(Nothing, Nothing))
            cmd.Parameters.AddWithValue("@Rived_InvCiv_DatVerb", getValue(datVerInvRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_InvCiv_DatScad", getValue(datScadInvRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_CiecoCiv", getValue(no_CiecoRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Cieco_Verb", getValue(Nothing, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Cieco_DatVerb", getValue(datVerCieRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Cieco_DatScad", getValue(datScaCieRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_SordoCiv", getValue(No_SordoRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Sordo_Verb", getValue(Nothing, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Sordo_DatVerb", getValue(datVerSorRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Sordo_DatScad", getValue(datScaSorRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Handicap", getValue(No_HandiRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Ins_Sostegno", getValue(No_InsegnSostRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Hand_Verb", getValue(Nothing, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Hand_DatVerb", getValue(datVerHanRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Hand_DatScad", getValue(datScaHanRiv, Nothing))
            '** Jira 432 - Gestione possibilità Rivisitazione Disabili
            cmd.Parameters.AddWithValue("@Rived_Disab", getValue(No_DisabRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Disab_Verb", getValue(Nothing, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Disab_DatVerb", getValue(datVerDisRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Disab_DatScad", getValue(datScaDisRiv, Nothing))
            '** Jira 436 - Aggiunta Rivisitazione Sentenza
            cmd.Parameters.AddWithValue("@Rived_InvCiv_DatSent", getValue(datSenInvRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_InvCiv_FlagSent", getValue(FlagSenInv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Cieco_DatSent", getValue(datSenCieRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Cieco_FlagSent", getValue(FlagSenCie, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Sordo_DatSent", getValue(datSenSorRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Sordo_FlagSent", getValue(FlagSenSor, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Hand_DatSent", getValue(datSenHanRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Hand_FlagSent", getValue(FlagSenHan, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Disab_DatSent", getValue(datSenDisRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_Disab_FlagSent", getValue(FlagSenDis, Nothing))

            ' The Braille check flags come from the S/N conversion above. The mail flags come
            ' straight from the form members, which were forced to "N" when their check was off.
            cmd.Parameters.AddWithValue("@Accertamento_CheckBraille", getValue(No_Braille, Nothing))
            cmd.Parameters.AddWithValue("@Accertamento_MailBraille", getValue(Accertamento_MailBraille, Nothing))
            cmd.Parameters.AddWithValue("@CollocMirato_CheckBraille", getValue(No_BrailleColl, Nothing))
            cmd.Parameters.AddWithValue("@CollocMirato_MailBraille", getValue(CollocMirato_MailBraille, Nothing))
            cmd.Parameters.AddWithValue("@Rived_CheckBraille", getValue(No_BrailleRiv, Nothing))
            cmd.Parameters.AddWithValue("@Rived_MailBraille", getValue(Rived_MailBraille, Nothing))
            ' The four key parameters go last because the WHERE clause placeholders come after
            ' every SET placeholder. They come from globals, so the row updated is the one
            ' currently selected in those globals, not anything typed on this form.
            cmd.Parameters.AddWithValue("@Anno", getValue(Glob_AnnoCorrente, Nothing))
            cmd.Parameters.AddWithValue("@Cod_PatrAss", getValue(Glob_CodicePatronato, Nothing))
            cmd.Parameters.AddWithValue("@Cod_Ufficio", getValue(Glob_CodiceUfficio, Nothing))
            cmd.Parameters.AddWithValue("@Num_Domanda", getValue(Glob_NumeroDomanda, Nothing))
            ' The application row is written by this call before the visit step starts. If the
            ' visit step later throws, this update has still run, yet the Catch reports an error
            ' and disables btnNext.
            cmd.ExecuteNonQuery()

            ' VisitaEsistente decides between updating the existing visit row and inserting a new
            ' one, so the availability grid is written both for new and for previously saved
            ' applications.
            If VisitaEsistente() Then
                ' Twelve columns store morning and afternoon availability for Monday to Saturday.
                ' They use the same four-column key as the application update.
                cmd2.CommandText = "update dati_visita " & _
                                    " set LU_mattina=@LU_mattina," & _
                                    "LU_pomeriggio=@LU_pomeriggio," & _
                                    "MA_mattina=@MA_mattina," & _
                                    "MA_pomeriggio=@MA_pomeriggio," & _
                                    "ME_mattina=@ME_mattina," & _
                                    "ME_pomeriggio=@ME_pomeriggio," & _
                                    "GI_mattina=@GI_mattina," & _
                                    "GI_pomeriggio=@GI_pomeriggio," & _
                                    "VE_mattina=@VE_mattina," & _
                                    "VE_pomeriggio=@VE_pomeriggio," & _
                                    "SA_mattina=@SA_mattina," & _
                                    "SA_pomeriggio=@SA_pomeriggio" & _
                                    " where " & _
                                    " anno = @anno and " & _
                                    "Cod_PatrAss = @Cod_PatrAss  and " & _
                                    "Cod_Ufficio = @Cod_Ufficio and " & _
                                    "Num_Domanda = @Num_Domanda "
                cmd2.Parameters.Clear()
                ' Each checkbox state goes through B_To_S before binding. As with cmd, the order
                ' of these calls must match the placeholder order, with the four key values last.
                cmd2.Parameters.AddWithValue("@LU_mattina", getValue(B_To_S(Lunedi_Mattina.Checked), Nothing))
                cmd2.Parameters.AddWithValue("@LU_pomeriggio", getValue(B_To_S(Lunedi_Pomeriggio.Checked), Nothing))
                cmd2.Parameters.AddWithValue("@MA_mattina", getValue(B_To_S(Martedi_Mattina.Checked), Nothing))
                cmd2.Parameters.AddWithValue("@MA_pomeriggio", getValue(B_To_S(Martedi_Pomeriggio.Checked), Nothing))
                cmd2.Parameters.AddWithValue("@ME_mattina", getValue(B_To_S(Mercoledi_Mattina.Checked), Nothing))
                cmd2.Parameters.AddWithValue("@ME_pomeriggio", getValue(B_To_S(Mercoledi_Pomeriggio.Checked), Nothing))
                cmd2.Parameters.AddWithValue("@GI_mattina", getValue(B_To_S(Giovedi_Mattina.Checked), Nothing))
                cmd2.Parameters.AddWithValue("@GI_pomeriggio", getValue(B_To_S(Giovedi_Pomeriggio.Checked), Nothing))
                cmd2.Parameters.AddWithValue("@VE_mattina", getValue(B_To_S(Venerdi_Mattina.Checked), Nothing))
                cmd2.Parameters.AddWithValue("@VE_pomeriggio", getValue(B_To_S(Venerdi_Pomeriggio.Checked), Nothing))
                cmd2.Parameters.AddWithValue("@SA_mattina", getValue(B_To_S(Sabato_Mattina.Checked), Nothing))
                cmd2.Parameters.AddWithValue("@SA_pomeriggio", getValue(B_To_S(Sabato_Pomeriggio.Checked), Nothing))
                cmd2.Parameters.AddWithValue("@Anno", getValue(Glob_AnnoCorrente, Nothing))
                cmd2.Parameters.AddWithValue("@Cod_PatrAss", getValue(Glob_CodicePatronato, Nothing))
                cmd2.Parameters.AddWithValue("@Cod_Ufficio", getValue(Glob_CodiceUfficio, Nothing))
                cmd2.Parameters.AddWithValue("@Num_Domanda", getValue(Glob_NumeroDomanda, Nothing))
                cmd2.ExecuteNonQuery()
            Else
                ' The insert receives the same key values and the twelve converted checkbox
                ' states, day by day, morning before afternoon. When it returns False the handler
                ' exits without the success message and without enabling btnNext.
                If Not INSERISCIDatiVisita(Glob_AnnoCorrente, Glob_CodicePatronato, Glob_CodiceUfficio, Glob_NumeroDomanda, B_To_S(Lunedi_Mattina.Checked), B_To_S(Lunedi_Pomeriggio.Checked), B_To_S(Martedi_Mattina.Checked), B_To_S(Martedi_Pomeriggio.Checked), B_To_S(Mercoledi_Mattina.Checked), B_To_S(Mercoledi_Pomeriggio.Checked), B_To_S(Giovedi_Mattina.Checked), B_To_S(Giovedi_Pomeriggio.Checked), B_To_S(Venerdi_Mattina.Checked), B_To_S(Venerdi_Pomeriggio.Checked), B_To_S(Sabato_Mattina.Checked), B_To_S(Sabato_Pomeriggio.Checked)) Then Exit Sub
            End If
            MsgBox("Dati Accertamento correttamente salvati", MsgBoxStyle.Information)

            ' btnNext is enabled only here, after both the application and visit writes have
            ' finished. Proceeding to the next step therefore requires a fully saved record.
            btnNext.Enabled = True

        Catch ex As Exception
            ' Any exception in the Try, such as a bad CInt conversion, a closed connection or a
            ' database error, is shown with its message. btnNext is disabled, so the user cannot
            ' continue after a failed save even if it was enabled by an earlier successful one.
            MsgBox("ERRORE: " & ex.Message, MsgBoxStyle.Critical)
            btnNext.Enabled = False
        End Try


    End Sub

End Class
