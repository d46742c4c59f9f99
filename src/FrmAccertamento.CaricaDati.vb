' Fills this form with one application, picked by the global year, patronato code, office code and
' application number. The same four values key three queries on Cn_Domande, run one after another.
' The dati_domanda row sets the check boxes, radio buttons, combo boxes, certificate numbers and
' dates, including the rivedibilità groups, whose detail columns are read only when that group's
' flag is S. The dati_visita row ticks the morning and afternoon box of each weekday, and a
' non-null Art25 in dati_dichiarazione leads to a call to LoadArt25. On the way it sets the three
' Braille flag and mail fields, calls CheckCollocamento and Abilita_Surroga, and blanks date boxes
' showing 01/01/1900.
Imports System.Data.OleDb

Partial Public Class FrmAccertamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cn_Domande must already be open, because each command calls ExecuteReader on it directly.
    ''' The result is only side effects on this form's controls and its Braille fields; nothing is
    ''' returned to the caller.
    ''' </summary>
    Public Sub CaricaDati()
        ' The three readers start as Nothing so the Finally block can tell which queries actually
        ' ran and close only those.
        Dim dtrDatiAnag As OleDbDataReader = Nothing
        Dim dtrDatiVisita As OleDbDataReader = Nothing
        Dim dtrDichiarazione As OleDbDataReader = Nothing
        ' An exception at any step skips every step after it and is shown to the user. The form
        ' keeps whatever was set before the failure.
        Try
            ' OleDb binds the ? markers by position and ignores the @names, so the four
            ' AddWithValue calls must stay in the WHERE order anno, Cod_PatrAss, Cod_Ufficio,
            ' Num_Domanda. Swapping two of them would query a different key without any error.
            Dim cmdDatiAnag As New OleDbCommand("select * from dati_domanda " & _
                                            " where anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and Num_Domanda = ?", Cn_Domande)
            cmdDatiAnag.Parameters.AddWithValue("@anno", Glob_AnnoCorrente)
            cmdDatiAnag.Parameters.AddWithValue("@patr", Glob_CodicePatronato)
            cmdDatiAnag.Parameters.AddWithValue("@uff", Glob_CodiceUfficio)
            cmdDatiAnag.Parameters.AddWithValue("@num", Glob_NumeroDomanda)
            dtrDatiAnag = cmdDatiAnag.ExecuteReader

            ' These boxes are cleared first so that a flag that is N, null or absent in the new
            ' row doesn't keep a tick from an application loaded earlier. Controls set further
            ' down but not listed here are never cleared by this method: ChkInsSostegno,
            ' chkMinpsiRiv, ChkInsSostegnoRiv, the radio buttons, the text and date boxes and the
            ' weekday boxes. They change only when the row supplies a value.
            chkInvCiv.Checked = False
            chkCieco.Checked = False
            chkSordo.Checked = False
            chkhand.Checked = False
            chkColloc.Checked = False
            chkMinPsi.Checked = False
            chkInvCivColloc.Checked = False
            chkCiecoColloc.Checked = False
            chkSordoColloc.Checked = False
            chkMinPsiColloc.Checked = False

            chkInvRiv.Checked = False
            chkCiecoRiv.Checked = False
            chkSordoRiv.Checked = False
            chkHandRiv.Checked = False
            chkDisabRiv.Checked = False
            Chk_Surroghe.Checked = False
            ' The Braille fields start at "N" and False and are overwritten only from non-null
            ' columns, so a null column keeps these defaults.
            Accertamento_MailBraille = "N"
            Accertamento_CheckBraille = False
            CollocMirato_MailBraille = "N"
            CollocMirato_CheckBraille = False
            Rived_MailBraille = "N"
            Rived_CheckBraille = False

            ' Read moves to the first matching row. With no match the whole block is skipped and
            ' the form keeps the reset values. If the key matches several rows, only the first is
            ' used.
            If dtrDatiAnag.Read Then
                If dtrDatiAnag.HasRows Then
                    If Not IsDBNull(dtrDatiAnag.Item("Cod_Sede_INPS")) Then
                        ' The combo is selected by the text of Cod_Sede_INPS, so its value items
                        ' must compare equal to that string.
                        cboSedGes.SelectedValue = dtrDatiAnag.Item("Cod_Sede_INPS").ToString
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("Accertamento_InvCiv")) Then
                        ' Every S/N flag in this block is trimmed and upper-cased before the test,
                        ' so " s" ticks the box. Any other value, such as "N" or "X", leaves the
                        ' box as reset above.
                        If CStr(dtrDatiAnag.Item("Accertamento_InvCiv")).Trim.ToUpper = "S" Then
                            chkInvCiv.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("Accertamento_CiecoCiv")) Then
                        If CStr(dtrDatiAnag.Item("Accertamento_CiecoCiv")).Trim.ToUpper = "S" Then
                            chkCieco.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("Indice_Surroga")) Then
                        ' Indice_Surroga chooses between two radio buttons. Any trimmed value
                        ' other than "0", for example "3", selects rdbSi. Exactly "0" (after
                        ' trimming " 0 ") selects rdbNo. Null selects neither, and neither button
                        ' is reset beforehand.
                        If CStr(dtrDatiAnag.Item("Indice_Surroga")).Trim.ToUpper <> "0" Then
                            rdbSi.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("Indice_Surroga")) Then
                        If CStr(dtrDatiAnag.Item("Indice_Surroga")).Trim.ToUpper = "0" Then
                            rdbNo.Checked = True
                        End If
                    End If

                    If Not IsDBNull(dtrDatiAnag.Item("Accertamento_SordoCiv")) Then
                        If CStr(dtrDatiAnag.Item("Accertamento_SordoCiv")).Trim.ToUpper = "S" Then
                            chkSordo.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("Accertamento_Handicap")) Then
                        If CStr(dtrDatiAnag.Item("Accertamento_Handicap")).Trim.ToUpper = "S" Then
                            chkhand.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("Accertamento_Ins_Sostegno")) Then
                        If CStr(dtrDatiAnag.Item("Accertamento_Ins_Sostegno")).Trim.ToUpper = "S" Then
                            ChkInsSostegno.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("Accertamento_CollocMirato")) Then
                        If CStr(dtrDatiAnag.Item("Accertamento_CollocMirato")).Trim.ToUpper = "S" Then
                            chkColloc.Checked = True
                        End If
                    End If

                    If Not IsDBNull(dtrDatiAnag.Item("Accertamento_MinPsi")) Then
                        If CStr(dtrDatiAnag.Item("Accertamento_MinPsi")).Trim.ToUpper = "S" Then
                            chkMinPsi.Checked = True
                        End If
                    End If

                    If Not IsDBNull(dtrDatiAnag.Item("Accertamento_CheckBraille")) Then
                        If CStr(dtrDatiAnag.Item("Accertamento_CheckBraille")).Trim.ToUpper = "S" Then
                            ' The Braille flag turns True only on "S". The mail value on the next
                            ' lines is copied as stored, with no trimming or case change.
                            Accertamento_CheckBraille = True
                        End If
                    End If

                    If Not IsDBNull(dtrDatiAnag.Item("Accertamento_MailBraille")) Then
                        Accertamento_MailBraille = dtrDatiAnag.Item("Accertamento_MailBraille").ToString
                    End If

                    If Not IsDBNull(dtrDatiAnag.Item("Flag_Ric_Agg")) Then
                        ' Unlike the S/N flags, this value is not trimmed. " 1" matches no case,
                        ' and any value other than "0", "1" or "2" leaves all three radio buttons
                        ' untouched.
                        Select Case dtrDatiAnag.Item("Flag_Ric_Agg").ToString
                            Case "0"
                                rdbAggr.Checked = True
                            Case "1"
                                rdbRic.Checked = True
                            Case "2"
                                rdbRiv.Checked = True
                        End Select

                        ' CheckCollocamento runs only when Flag_Ric_Agg is non-null, after its
                        ' radio button has been chosen. Abilita_Surroga below runs for every row
                        ' that is read, whatever the flags.
                        CheckCollocamento()

                    End If

                    Abilita_Surroga()

                    If Not IsDBNull(dtrDatiAnag.Item("Cod_Certif_Medico1")) Then
                        ' Certificate numbers one to five go into five separate boxes as text. A
                        ' null column leaves that box's previous text.
                        txtNumCer.Text = dtrDatiAnag.Item("Cod_Certif_Medico1").ToString
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("Cod_Certif_Medico2")) Then
                        txtnumcer2.Text = dtrDatiAnag.Item("Cod_Certif_Medico2").ToString
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("Cod_Certif_Medico3")) Then
                        txtnumcer3.Text = dtrDatiAnag.Item("Cod_Certif_Medico3").ToString
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("Cod_Certif_Medico4")) Then
                        txtnumcer4.Text = dtrDatiAnag.Item("Cod_Certif_Medico4").ToString
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("Cod_Certif_Medico5")) Then
                        txtnumcer5.Text = dtrDatiAnag.Item("Cod_Certif_Medico5").ToString
                    End If

                    If Not IsDBNull(dtrDatiAnag.Item("Data_Verbale")) Then
                        ' ToString on a date column gives text in the current culture's format,
                        ' and the masked box shows it. The 01/01/1900 checks after the reader
                        ' closes compare against the text the box ends up holding.
                        mskDatVerb.Text = dtrDatiAnag.Item("Data_Verbale").ToString
                    End If

                    If Not IsDBNull(dtrDatiAnag.Item("Percentuale")) Then
                        txtInvCivPerc.Text = dtrDatiAnag.Item("Percentuale").ToString
                    End If

                    ' The collocamento mirato sub-flags are read whatever
                    ' Accertamento_CollocMirato holds, unlike the rivedibilità details further
                    ' down.
                    If Not IsDBNull(dtrDatiAnag.Item("CollocMirato_InvCiv")) Then
                        If CStr(dtrDatiAnag.Item("CollocMirato_InvCiv")).Trim.ToUpper = "S" Then
                            chkInvCivColloc.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("CollocMirato_MinPsi")) Then
                        If CStr(dtrDatiAnag.Item("CollocMirato_MinPsi")).Trim.ToUpper = "S" Then
                            chkMinPsiColloc.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("CollocMirato_Sordo")) Then
                        If CStr(dtrDatiAnag.Item("CollocMirato_Sordo")).Trim.ToUpper = "S" Then
                            chkSordoColloc.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("CollocMirato_Cieco")) Then
                        If CStr(dtrDatiAnag.Item("CollocMirato_Cieco")).Trim.ToUpper = "S" Then
                            chkCiecoColloc.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("CollocMirato_CheckBraille")) Then
                        If CStr(dtrDatiAnag.Item("CollocMirato_CheckBraille")).Trim.ToUpper = "S" Then
                            CollocMirato_CheckBraille = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("CollocMirato_MailBraille")) Then
                        CollocMirato_MailBraille = dtrDatiAnag.Item("CollocMirato_MailBraille").ToString
                    End If


                    If Not IsDBNull(dtrDatiAnag.Item("ProvASL")) Then
                        ' Unlike cboSedGes, the raw column value is assigned here with no
                        ' ToString, so a match depends on the combo's values having the column's
                        ' own type.
                        cboProvASL.SelectedValue = (dtrDatiAnag.Item("ProvASL"))
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("CodiceASL")) Then
                        cboASL.SelectedValue = (dtrDatiAnag.Item("CodiceASL"))
                    End If

                    If Not IsDBNull(dtrDatiAnag.Item("Flag_Sentenza")) Then
                        ' Flag_Sentenza S selects the sentence option and N the verbale option.
                        ' The two tests are separate, so at most one matches, and null or any
                        ' other value selects neither.
                        If CStr(dtrDatiAnag.Item("Flag_Sentenza")).Trim.ToUpper = "S" Then
                            rdbSentenza.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiAnag.Item("Flag_Sentenza")) Then
                        If CStr(dtrDatiAnag.Item("Flag_Sentenza")).Trim.ToUpper = "N" Then
                            rdbVerbale.Checked = True
                        End If
                    End If

                    If Not IsDBNull(dtrDatiAnag.Item("Data_Sentenza")) Then
                        ' CStr of a date column, like ToString above, depends on the current
                        ' culture for its format.
                        mskDatSent.Text = CStr(dtrDatiAnag.Item("Data_Sentenza"))
                    End If

                    'RIVEDIBILITA

                    If Not IsDBNull(dtrDatiAnag.Item("Rived_InvCiv")) Then
                        ' Each rivedibilità group reads its detail columns only inside its own "S"
                        ' branch. With Rived_InvCiv = "N", the percentage, Rived_MinPsi, dates and
                        ' sentence flag are all ignored, even if the row has them.
                        If CStr(dtrDatiAnag.Item("Rived_InvCiv")).Trim.ToUpper = "S" Then
                            chkInvRiv.Checked = True
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_InvCivPerc")) Then
                                txtpercRiv.Text = CStr(dtrDatiAnag.Item("Rived_InvCivPerc"))
                            End If
                            ' Rived_MinPsi is nested under the civil-invalidity group, so
                            ' chkMinpsiRiv can be ticked only when Rived_InvCiv is S.
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_MinPsi")) Then
                                If CStr(dtrDatiAnag.Item("Rived_MinPsi")).Trim.ToUpper = "S" Then
                                    chkMinpsiRiv.Checked = True
                                End If
                            End If

                            If Not IsDBNull(dtrDatiAnag.Item("Rived_InvCiv_DatVerb")) Then
                                mskDatVerInvRiv.Text = CStr(dtrDatiAnag.Item("Rived_InvCiv_DatVerb"))
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_InvCiv_DatScad")) Then
                                mskDatScaInvRiv.Text = CStr(dtrDatiAnag.Item("Rived_InvCiv_DatScad"))
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_InvCiv_FlagSent")) Then
                                ' The same S/N mapping as Flag_Sentenza applies: S picks the
                                ' sentence button and N the verbale button for this group.
                                If CStr(dtrDatiAnag.Item("Rived_InvCiv_FlagSent")).Trim.ToUpper = "S" Then
                                    rdbSenInv.Checked = True
                                End If
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_InvCiv_FlagSent")) Then
                                If CStr(dtrDatiAnag.Item("Rived_InvCiv_FlagSent")).Trim.ToUpper = "N" Then
                                    rdbVerInv.Checked = True
                                End If
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_InvCiv_DatSent")) Then
                                mskDatSenInvRiv.Text = CStr(dtrDatiAnag.Item("Rived_InvCiv_DatSent"))
                            End If

                        End If
                    End If

                    ' The blind group reads its verbale, expiry and sentence dates and its
                    ' sentence flag the same way as the group above.
                    If Not IsDBNull(dtrDatiAnag.Item("Rived_CiecoCiv")) Then
                        If CStr(dtrDatiAnag.Item("Rived_CiecoCiv")).Trim.ToUpper = "S" Then
                            chkCiecoRiv.Checked = True

                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Cieco_DatVerb")) Then
                                mskDatVerCieRiv.Text = CStr(dtrDatiAnag.Item("Rived_Cieco_DatVerb"))
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Cieco_DatScad")) Then
                                mskDatScaCieRiv.Text = CStr(dtrDatiAnag.Item("Rived_Cieco_DatScad"))
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Cieco_FlagSent")) Then
                                If CStr(dtrDatiAnag.Item("Rived_Cieco_FlagSent")).Trim.ToUpper = "S" Then
                                    rdbSenCie.Checked = True
                                End If
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Cieco_FlagSent")) Then
                                If CStr(dtrDatiAnag.Item("Rived_Cieco_FlagSent")).Trim.ToUpper = "N" Then
                                    rdbVerCie.Checked = True
                                End If
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Cieco_DatSent")) Then
                                mskDatSenCieRiv.Text = CStr(dtrDatiAnag.Item("Rived_Cieco_DatSent"))
                            End If

                            ' The rivedibilità Braille flag and mail are read only inside the
                            ' blind group. When Rived_CiecoCiv is not S they stay at "N" and False
                            ' from the reset.
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_CheckBraille")) Then
                                If CStr(dtrDatiAnag.Item("Rived_CheckBraille")).Trim.ToUpper = "S" Then
                                    Rived_CheckBraille = True
                                End If
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_MailBraille")) Then
                                Rived_MailBraille = dtrDatiAnag.Item("Rived_MailBraille").ToString
                            End If
                        End If
                    End If

                    ' The deaf group repeats the same four detail fields with its own controls.
                    If Not IsDBNull(dtrDatiAnag.Item("Rived_SordoCiv")) Then
                        If CStr(dtrDatiAnag.Item("Rived_SordoCiv")).Trim.ToUpper = "S" Then
                            chkSordoRiv.Checked = True

                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Sordo_DatVerb")) Then
                                mskDatVerSorRiv.Text = CStr(dtrDatiAnag.Item("Rived_Sordo_DatVerb"))
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Sordo_DatScad")) Then
                                mskDatScaSorRiv.Text = CStr(dtrDatiAnag.Item("Rived_Sordo_DatScad"))
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Sordo_FlagSent")) Then
                                If CStr(dtrDatiAnag.Item("Rived_Sordo_FlagSent")).Trim.ToUpper = "S" Then
                                    rdbSenSor.Checked = True
                                End If
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Sordo_FlagSent")) Then
                                If CStr(dtrDatiAnag.Item("Rived_Sordo_FlagSent")).Trim.ToUpper = "N" Then
                                    rdbVerSor.Checked = True
                                End If
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Sordo_DatSent")) Then
                                mskDatSenSorRiv.Text = CStr(dtrDatiAnag.Item("Rived_Sordo_DatSent"))
                            End If
                        End If
                    End If

                    If Not IsDBNull(dtrDatiAnag.Item("Rived_Handicap")) Then
                        If CStr(dtrDatiAnag.Item("Rived_Handicap")).Trim.ToUpper = "S" Then
                            chkHandRiv.Checked = True
                            ' Rived_Ins_Sostegno is nested under the handicap group, so
                            ' ChkInsSostegnoRiv can be ticked only when Rived_Handicap is S.
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Ins_Sostegno")) Then
                                If CStr(dtrDatiAnag.Item("Rived_Ins_Sostegno")).Trim.ToUpper = "S" Then
                                    ChkInsSostegnoRiv.Checked = True
                                End If
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Hand_DatVerb")) Then
                                mskDatVerHanRiv.Text = CStr(dtrDatiAnag.Item("Rived_Hand_DatVerb"))
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Hand_DatScad")) Then
                                mskDatScaHanRiv.Text = CStr(dtrDatiAnag.Item("Rived_Hand_DatScad"))
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Hand_FlagSent")) Then
                                If CStr(dtrDatiAnag.Item("Rived_Hand_FlagSent")).Trim.ToUpper = "S" Then
                                    rdbSenHan.Checked = True
                                End If
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Hand_FlagSent")) Then
                                If CStr(dtrDatiAnag.Item("Rived_Hand_FlagSent")).Trim.ToUpper = "N" Then
                                    rdbVerHan.Checked = True
                                End If
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Hand_DatSent")) Then
                                mskDatSenHanRiv.Text = CStr(dtrDatiAnag.Item("Rived_Hand_DatSent"))
                            End If
                        End If
                    End If
                    'Disabilita
                    If Not IsDBNull(dtrDatiAnag.Item("Rived_Disab")) Then
                        ' The disability group has no percentage, nested flag or Braille fields,
                        ' only the dates and the sentence flag.
                        If CStr(dtrDatiAnag.Item("Rived_Disab")).Trim.ToUpper = "S" Then
                            chkDisabRiv.Checked = True
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Disab_DatVerb")) Then
                                mskDatVerDisRiv.Text = CStr(dtrDatiAnag.Item("Rived_Disab_DatVerb"))
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Disab_DatScad")) Then
                                mskDatScaDisRiv.Text = CStr(dtrDatiAnag.Item("Rived_Disab_DatScad"))
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Disab_FlagSent")) Then
                                If CStr(dtrDatiAnag.Item("Rived_Disab_FlagSent")).Trim.ToUpper = "S" Then
                                    rdbSenDis.Checked = True
                                End If
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Disab_FlagSent")) Then
                                If CStr(dtrDatiAnag.Item("Rived_Disab_FlagSent")).Trim.ToUpper = "N" Then
                                    rdbVerDis.Checked = True
                                End If
                            End If
                            If Not IsDBNull(dtrDatiAnag.Item("Rived_Disab_DatSent")) Then
                                mskDatSenDisRiv.Text = CStr(dtrDatiAnag.Item("Rived_Disab_DatSent"))
                            End If
                        End If
                    End If
                End If
            End If
            ' This reader is closed before the next command runs, so only one reader is open on
            ' Cn_Domande at a time. The Finally block calls Close again, which a closed reader
            ' accepts.
            dtrDatiAnag.Close()


            ' 01/01/1900 is treated as "no date" and shown blank. These checks run even when no
            ' row was found. They match only this exact text in the box, so the same date rendered
            ' in another format would stay visible.
            If mskDatVerb.Text = "01/01/1900" Then mskDatVerb.Text = ""
            If mskDatVerInvRiv.Text = "01/01/1900" Then mskDatVerInvRiv.Text = ""
            If mskDatScaInvRiv.Text = "01/01/1900" Then mskDatScaInvRiv.Text = ""
            If mskDatVerCieRiv.Text = "01/01/1900" Then mskDatVerCieRiv.Text = ""
            If mskDatScaCieRiv.Text = "01/01/1900" Then mskDatScaCieRiv.Text = ""
            If mskDatVerSorRiv.Text = "01/01/1900" Then mskDatVerSorRiv.Text = ""
            If mskDatScaSorRiv.Text = "01/01/1900" Then mskDatScaSorRiv.Text = ""
            If mskDatVerHanRiv.Text = "01/01/1900" Then mskDatVerHanRiv.Text = ""
            If mskDatScaHanRiv.Text = "01/01/1900" Then mskDatScaHanRiv.Text = ""
            If mskDatVerDisRiv.Text = "01/01/1900" Then mskDatVerDisRiv.Text = ""
            If mskDatScaDisRiv.Text = "01/01/1900" Then mskDatScaDisRiv.Text = ""

            If mskDatSenInvRiv.Text = "01/01/1900" Then mskDatSenInvRiv.Text = ""
            If mskDatSenCieRiv.Text = "01/01/1900" Then mskDatSenCieRiv.Text = ""
            If mskDatSenSorRiv.Text = "01/01/1900" Then mskDatSenSorRiv.Text = ""
            If mskDatSenHanRiv.Text = "01/01/1900" Then mskDatSenHanRiv.Text = ""
            If mskDatSenDisRiv.Text = "01/01/1900" Then mskDatSenDisRiv.Text = ""

            If mskDatSent.Text = "01/01/1900" Then mskDatSent.Text = ""

            'Carico giorni e fascia oraria
            Dim cmdDatiVisita As New OleDbCommand("select * from dati_visita " & _
            " where anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and Num_Domanda = ?", Cn_Domande)
            ' The same positional binding applies here: the order of these four parameters must
            ' match the WHERE clause.
            cmdDatiVisita.Parameters.AddWithValue("@anno", Glob_AnnoCorrente)
            cmdDatiVisita.Parameters.AddWithValue("@patr", Glob_CodicePatronato)
            cmdDatiVisita.Parameters.AddWithValue("@uff", Glob_CodiceUfficio)
            cmdDatiVisita.Parameters.AddWithValue("@num", Glob_NumeroDomanda)
            dtrDatiVisita = cmdDatiVisita.ExecuteReader

            ' Weekday slots use "1" rather than "S" to mean set. For example, LU_mattina = "1"
            ' ticks Lunedi_Mattina, while "0" or null leaves the box as it was, because these
            ' boxes are never cleared in this method.
            If dtrDatiVisita.Read Then
                If dtrDatiVisita.HasRows = True Then
                    If Not IsDBNull(dtrDatiVisita.Item("LU_mattina")) Then
                        If CStr(dtrDatiVisita.Item("LU_mattina")).Trim.ToUpper = "1" Then
                            Lunedi_Mattina.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiVisita.Item("LU_pomeriggio")) Then
                        If CStr(dtrDatiVisita.Item("LU_pomeriggio")).Trim.ToUpper = "1" Then
                            Lunedi_Pomeriggio.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiVisita.Item("MA_mattina")) Then
                        If CStr(dtrDatiVisita.Item("MA_mattina")).Trim.ToUpper = "1" Then
                            Martedi_Mattina.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiVisita.Item("MA_pomeriggio")) Then
                        If CStr(dtrDatiVisita.Item("MA_pomeriggio")).Trim.ToUpper = "1" Then
                            Martedi_Pomeriggio.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiVisita.Item("ME_mattina")) Then
                        If CStr(dtrDatiVisita.Item("ME_mattina")).Trim.ToUpper = "1" Then
                            Mercoledi_Mattina.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiVisita.Item("ME_pomeriggio")) Then
                        If CStr(dtrDatiVisita.Item("ME_pomeriggio")).Trim.ToUpper = "1" Then
                            Mercoledi_Pomeriggio.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiVisita.Item("GI_mattina")) Then
                        If CStr(dtrDatiVisita.Item("GI_mattina")).Trim.ToUpper = "1" Then
                            Giovedi_Mattina.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiVisita.Item("GI_pomeriggio")) Then
                        If CStr(dtrDatiVisita.Item("GI_pomeriggio")).Trim.ToUpper = "1" Then
                            Giovedi_Pomeriggio.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiVisita.Item("VE_mattina")) Then
                        If CStr(dtrDatiVisita.Item("VE_mattina")).Trim.ToUpper = "1" Then
                            Venerdi_Mattina.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiVisita.Item("VE_pomeriggio")) Then
                        If CStr(dtrDatiVisita.Item("VE_pomeriggio")).Trim.ToUpper = "1" Then
                            Venerdi_Pomeriggio.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiVisita.Item("SA_mattina")) Then
                        If CStr(dtrDatiVisita.Item("SA_mattina")).Trim.ToUpper = "1" Then
                            Sabato_Mattina.Checked = True
                        End If
                    End If
                    If Not IsDBNull(dtrDatiVisita.Item("SA_pomeriggio")) Then
                        If CStr(dtrDatiVisita.Item("SA_pomeriggio")).Trim.ToUpper = "1" Then
                            Sabato_Pomeriggio.Checked = True
                        End If
                    End If

                End If
            End If
            dtrDatiVisita.Close()

            ' Only the presence of this row and whether its Art25 is null matter here; no other
            ' column is read.
            Dim cmdDichiarazione As New OleDbCommand("select * from dati_dichiarazione" & _
            " where anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and " & _
            "Num_Domanda = ?", Cn_Domande)
            cmdDichiarazione.Parameters.AddWithValue("@anno", Glob_AnnoCorrente)
            cmdDichiarazione.Parameters.AddWithValue("@patr", Glob_CodicePatronato)
            cmdDichiarazione.Parameters.AddWithValue("@uff", Glob_CodiceUfficio)
            cmdDichiarazione.Parameters.AddWithValue("@num", Glob_NumeroDomanda)
            dtrDichiarazione = cmdDichiarazione.ExecuteReader

            If dtrDichiarazione.Read Then
                If dtrDichiarazione.HasRows = True Then
                    ' Only the nullness of Art25 is tested, and its value is not passed on.
                    ' LoadArt25 is called while dtrDichiarazione is still open.
                    If Not IsDBNull(dtrDichiarazione.Item("Art25")) Then
                        LoadArt25()
                    End If
                End If
            End If

            dtrDichiarazione.Close()

        Catch ex As Exception
            ' Only the message is shown and nothing is rethrown, so the caller sees a normal
            ' return with the form partly filled.
            MsgBox("ERRORE: " & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' This runs after success too, closing again readers already closed above. A reader
            ' whose query was never reached is still Nothing and is skipped.
            If dtrDatiAnag IsNot Nothing Then dtrDatiAnag.Close()
            If dtrDatiVisita IsNot Nothing Then dtrDatiVisita.Close()
            If dtrDichiarazione IsNot Nothing Then dtrDichiarazione.Close()
        End Try

    End Sub

End Class
