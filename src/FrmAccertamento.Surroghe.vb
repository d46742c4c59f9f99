' Handles the subrogation part of the form: a click handler checks the saved record before opening
' FrmQuadroB, a routine shows or hides the subrogation controls, and a lookup reports which
' subrogation table holds rows. Every query runs on Cn_Domande and is keyed by the same four Glob_
' values: year, patronato code, office code and application number. The click handler reads
' Dati_domanda and then Surroga_A. If Quadro A rows exist and the user agrees, it deletes them and
' clears Indice_Surroga before showing Quadro B. CheckSurroga looks in Surroga_A first and queries
' Surroga_B only when that finds nothing.
Partial Public Class FrmAccertamento
    Inherits System.Windows.Forms.Form

    Private Sub Btn_SurrogheQuadroB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SurrogheQuadroB.Click
        Dim bProcedi As Boolean
        Dim cmdCheck, cmdDelete As OleDb.OleDbCommand
        Dim rsCheck, rsGrid As OleDb.OleDbDataReader
        Dim sSQL, sSQL_2, sWhere As String

        ' In ProgDB1 mode every check below is skipped and Quadro B opens straight away.
        If gLOBALI.ModalitaFlusso = ModalitaFlusso.ProgDB1 Then
            FrmQuadroB.Show()
            Exit Sub
        End If


        ' OLE DB binds ? placeholders by position, so the parameter names are ignored and the
        ' AddWithValue calls must follow the order of the placeholders in the text.
        cmdCheck = New OleDb.OleDbCommand("select * from dati_domanda  where anno = ?" & _
                                " and Cod_PatrAss = ?" & _
                                " and Cod_Ufficio = ?" & _
                                " and Num_Domanda = ?" _
                                , Cn_Domande)
        cmdCheck.Parameters.AddWithValue("@Anno", CInt(Glob_AnnoCorrente))
        cmdCheck.Parameters.AddWithValue("@CodPatronato", Glob_CodicePatronato & "")
        cmdCheck.Parameters.AddWithValue("@CodUfficio", Glob_CodiceUfficio & "")
        cmdCheck.Parameters.AddWithValue("@NumDomanda", Glob_NumeroDomanda & "")
        rsCheck = cmdCheck.ExecuteReader

        ' When no Dati_domanda row matches the key, the handler only closes the reader and ends,
        ' with no message and no form shown.
        If rsCheck.Read() AndAlso rsCheck.HasRows Then
            If IsDBNull(rsCheck("Cod_Sede_INPS")) Then
                MsgBox("Prima di inserire i dati Surroga, salvare i dati Accertamento", MsgBoxStyle.Information)
                rsCheck.Close()
                Exit Sub
            ElseIf Not IsDBNull(rsCheck("Cod_Sede_INPS")) And Not cboSedGes.SelectedValue.ToString = CStr(rsCheck("Cod_Sede_INPS")) Then
                MsgBox("Prima di inserire i dati Surroga, salvare i dati Accertamento, in quanto si è modificato la sede di Gestione", MsgBoxStyle.Information)
                rsCheck.Close()
                Exit Sub
            End If

            sSQL = " select * "
            sSQL_2 = " delete "
            ' The select and the delete both use this one FROM/WHERE tail, so the rows the user is
            ' warned about are exactly the rows that get deleted.
            sWhere = " from Surroga_A WHERE Anno = ?" & _
                        " AND Cod_Patronato = ?" & _
                        " AND Cod_Ufficio = ?" & _
                        " AND Numero_Domanda = ?"
            cmdCheck = New OleDb.OleDbCommand(sSQL & sWhere, Cn_Domande)
            cmdCheck.Parameters.AddWithValue("@Anno", CInt(Glob_AnnoCorrente))
            cmdCheck.Parameters.AddWithValue("@CodPatronato", Glob_CodicePatronato & "")
            cmdCheck.Parameters.AddWithValue("@CodUfficio", Glob_CodiceUfficio & "")
            cmdCheck.Parameters.AddWithValue("@NumDomanda", Glob_NumeroDomanda & "")

            rsGrid = cmdCheck.ExecuteReader

            If rsGrid.Read AndAlso rsGrid.HasRows Then
                ' bProcedi is True only when the user answers Yes; any other answer leaves the
                ' Quadro A data as it is.
                bProcedi = MsgBox("Esiste già per la pratica il Quadro A: si vuole procedere con il Quadro B e perdere le informazioni relative al Quadro A?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes

                If bProcedi Then
                    cmdDelete = New OleDb.OleDbCommand
                    cmdDelete.Connection = Cn_Domande
                    cmdDelete.CommandText = sSQL_2 & sWhere
                    cmdDelete.Parameters.AddWithValue("@Anno", CInt(Glob_AnnoCorrente))
                    cmdDelete.Parameters.AddWithValue("@CodPatronato", Glob_CodicePatronato & "")
                    cmdDelete.Parameters.AddWithValue("@CodUfficio", Glob_CodiceUfficio & "")
                    cmdDelete.Parameters.AddWithValue("@NumDomanda", Glob_NumeroDomanda & "")
                    ' All Surroga_A rows for the key are deleted in a single statement, however
                    ' many the select found.
                    cmdDelete.ExecuteNonQuery()
                    rsGrid.Close()

                    ' Cancellazione della gestione della Surroga Quadro A
                    Dim agg_Surroga As New OleDb.OleDbCommand
                    agg_Surroga.Connection = Cn_Domande
                    ' Setting Indice_Surroga to NULL removes the record's reference to the Quadro
                    ' A data just deleted, so the two tables stay consistent before Quadro B
                    ' opens.
                    agg_Surroga.CommandText = "update Dati_domanda " & _
                                  " set  Indice_Surroga = NULL " & _
                                  " where Anno = ?" & _
                                  " and Cod_PatrAss = ?" & _
                                    " and Cod_Ufficio = ?" & _
                                    " and Num_Domanda = ?"
                    agg_Surroga.Parameters.AddWithValue("@Anno", CInt(Glob_AnnoCorrente))
                    agg_Surroga.Parameters.AddWithValue("@CodPatronato", Glob_CodicePatronato & "")
                    agg_Surroga.Parameters.AddWithValue("@CodUfficio", Glob_CodiceUfficio & "")
                    agg_Surroga.Parameters.AddWithValue("@NumDomanda", Glob_NumeroDomanda & "")

                    agg_Surroga.ExecuteNonQuery()

                    FrmQuadroB.Show()
                Else
                    ' When the user declines, nothing is deleted and Quadro B is not opened.
                    rsGrid.Close()

                End If
            Else
                ' With no Quadro A rows there is nothing to lose, so Quadro B opens without
                ' asking.
                rsGrid.Close()
                FrmQuadroB.Show()
            End If
            ' rsCheck stays open through the Surroga_A work and is closed only here, on every path
            ' that reaches this point.
            rsCheck.Close()

        Else
            rsCheck.Close()
        End If

    End Sub

    ''' <summary>
    ''' With none of civil, blind or deaf invalidity checked, all subrogation controls are hidden
    ''' and reset, including both radio buttons. With one checked and rdbSi selected, the panel and
    ''' both buttons show, enabled. With one checked and rdbSi not selected, only the buttons and
    ''' description are hidden.
    ''' </summary>
    Private Sub Abilita_Surroga()

        If chkInvCiv.Checked = True Or chkCieco.Checked = True Or chkSordo.Checked = True Then
            If rdbSi.Checked = True Then
                PnlSurroghe.Visible = True
                Btn_SurrogheQuadroA.Visible = True
                Btn_SurrogheQuadroB.Visible = True
                Btn_SurrogheQuadroA.Enabled = True
                Btn_SurrogheQuadroB.Enabled = True
            Else
                ' This branch does not touch PnlSurroghe, so the panel keeps whatever visibility
                ' it had before.
                Btn_SurrogheQuadroA.Visible = False
                Btn_SurrogheQuadroB.Visible = False
                Txt_DescSurroghe.Visible = False
            End If
        Else
            Btn_SurrogheQuadroA.Visible = False
            Btn_SurrogheQuadroB.Visible = False
            ' Only this branch disables and unchecks Chk_Surroghe and hides gbxsurroga. Clearing
            ' both radio buttons means neither rdbSi nor rdbNo is selected afterwards.
            Chk_Surroghe.Enabled = False
            Chk_Surroghe.Checked = False
            gbxsurroga.Visible = False
            rdbSi.Checked = False
            rdbNo.Checked = False
            Txt_DescSurroghe.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Always overwrites Surroghe: "A" when Surroga_A has a row for the key, "B" when only
    ''' Surroga_B has one, and "T" when neither table has a row.
    ''' </summary>
    Private Sub CheckSurroga(ByRef Surroghe As String)
        Dim rs_Surroga As OleDb.OleDbDataReader
        Dim selSurroga As OleDb.OleDbCommand
        Dim sSqlSurroga As String
        Dim rs_Surroga_B As OleDb.OleDbDataReader
        Dim selSurroga_B As OleDb.OleDbCommand
        Dim sSqlSurroga_B As String

        sSqlSurroga = " select * from Surroga_A WHERE Anno = ?" & _
                        " AND Cod_Patronato = ?" & _
                        " AND Cod_Ufficio = ?" & _
                        " AND Numero_Domanda = ?"
        selSurroga = New OleDb.OleDbCommand(sSqlSurroga, Cn_Domande)
        selSurroga.Parameters.AddWithValue("@Anno", CInt(Glob_AnnoCorrente))
        selSurroga.Parameters.AddWithValue("@CodPatronato", Glob_CodicePatronato & "")
        selSurroga.Parameters.AddWithValue("@CodUfficio", Glob_CodiceUfficio & "")
        selSurroga.Parameters.AddWithValue("@NumDomanda", Glob_NumeroDomanda & "")
        rs_Surroga = selSurroga.ExecuteReader

        If rs_Surroga.Read AndAlso rs_Surroga.HasRows Then
            Surroghe = "A"

            rs_Surroga.Close()
        Else
            rs_Surroga.Close()
            ' "T" both triggers the Surroga_B lookup and stays as the final result if that lookup
            ' also finds nothing.
            Surroghe = "T"
        End If

        'Cerca il dato Surroga tra quella A oppure quella B
        If Surroghe = "T" Then
            ' Surroga_B is matched on Numero_Pratica rather than Numero_Domanda, and here the year
            ' is bound as text instead of as an integer.
            sSqlSurroga_B = " select * from Surroga_B WHERE Anno = ?" & _
                                            " AND Cod_Patronato = ?" & _
                                            " AND Cod_Ufficio = ?" & _
                                            " AND Numero_Pratica = ?"
            selSurroga_B = New OleDb.OleDbCommand(sSqlSurroga_B, Cn_Domande)
            selSurroga_B.Parameters.AddWithValue("@Anno", Glob_AnnoCorrente & "")
            selSurroga_B.Parameters.AddWithValue("@CodPatronato", Glob_CodicePatronato & "")
            selSurroga_B.Parameters.AddWithValue("@CodUfficio", Glob_CodiceUfficio & "")
            selSurroga_B.Parameters.AddWithValue("@NumPratica", Glob_NumeroDomanda & "")
            rs_Surroga_B = selSurroga_B.ExecuteReader

            If rs_Surroga_B.Read AndAlso rs_Surroga_B.HasRows Then
                Surroghe = "B"
                rs_Surroga_B.Close()
            Else
                rs_Surroga_B.Close()
            End If
        End If

    End Sub


End Class
