' Lets the user view and set the Art25 flag on the dati_dichiarazione row of the current
' application, found by the year, patronato code, office code and application number held in
' gLOBALI, over the shared gLOBALI.Cn_Domande connection. On load it checks whether the
' application exists in dati_domanda and, if so, ticks the box when the stored Art25 is not null.
' Next writes the box state back through UpdateArt25 and opens FrmAccertamento only if that write
' does not throw, while Cancel returns to FrmAnagrafica without writing.
Imports System.Data.OleDb

Public Class Frm_Art25
    ''' <summary>
    ''' Set on load: False when the application row exists, True otherwise.
    ''' </summary>
    Dim FlagInserimento As Boolean = True


    Public Function DomandaEsistente() As Boolean
        ' The year is concatenated into the SQL text and the other three keys are parameters;
        ' OleDb binds these by position, so the Add calls must follow the placeholder order.
        Dim CommandDom As New OleDbCommand("select * from dati_domanda where anno = " & gLOBALI.Glob_AnnoCorrente & _
                             " and cod_patrass = @cod_patrass   and cod_ufficio = @cod_ufficio" & _
                             " and num_domanda = @num_domanda  ", gLOBALI.Cn_Domande)
        CommandDom.Parameters.AddWithValue("@cod_patrass", gLOBALI.Glob_CodicePatronato)
        CommandDom.Parameters.AddWithValue("@cod_ufficio", gLOBALI.Glob_CodiceUfficio)
        CommandDom.Parameters.AddWithValue("@num_domanda", gLOBALI.Glob_NumeroDomanda)

        ' The reader is closed on both branches before returning, because later commands reuse the
        ' same connection.
        Dim resultDom As OleDbDataReader = CommandDom.ExecuteReader()

        ' Read returns False on an empty result, so no matching application gives False.
        If resultDom.Read AndAlso resultDom.HasRows Then
            resultDom.Close()
            Return True
        Else
            resultDom.Close()
            Return False
        End If
    End Function

    Private Sub CaricaDati()
        Dim resultDichi As OleDbDataReader = Nothing
        Try
            Dim CommandDichi As New OleDbCommand("select * from dati_dichiarazione where anno = " & gLOBALI.Glob_AnnoCorrente & _
                                    " and Cod_PatrAss = @Cod_PatrAss and Cod_Ufficio = @Cod_Ufficio" & _
                                    " and Num_Domanda = @Num_Domanda ", gLOBALI.Cn_Domande)
            CommandDichi.Parameters.AddWithValue("@Cod_PatrAss", gLOBALI.Glob_CodicePatronato)
            CommandDichi.Parameters.AddWithValue("@Cod_Ufficio", gLOBALI.Glob_CodiceUfficio)
            CommandDichi.Parameters.AddWithValue("@Num_Domanda", gLOBALI.Glob_NumeroDomanda)

            resultDichi = CommandDichi.ExecuteReader()


            If resultDichi.Read AndAlso resultDichi.HasRows Then
                ' Any non-null value counts as ticked, not only the "comma5" that UpdateArt25
                ' writes; a missing dichiarazione row leaves the box unchanged.
                If Not IsDBNull(resultDichi("Art25")) Then
                    chkArt25.Checked = True
                Else
                    chkArt25.Checked = False
                End If
            End If
        Catch ex As Exception

        Finally
            ' Query errors are swallowed above, so the box keeps its current state, and the reader
            ' is closed whether or not the read succeeded.
            If resultDichi IsNot Nothing Then resultDichi.Close()
        End Try

    End Sub

    Private Sub Frm_Art25_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Existing applications load the stored flag; new ones start unticked.
        If DomandaEsistente() Then
            FlagInserimento = False
            CaricaDati()
        Else
            FlagInserimento = True

            chkArt25.Checked = False

        End If
        btnNext.Enabled = True
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Returns to the previous form without saving the box state.
        FrmAnagrafica.Show()
        Me.Close()
    End Sub

    'il Click consente di salvare i dati della dichiarazione aggiornando l'Art25

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' The save runs before moving on. If it fails, the error is shown and the form stays open.
        If chkArt25.Checked = True Then
            If Not UpdateArt25(True) Then Exit Sub
        Else
            If Not UpdateArt25(False) Then Exit Sub
        End If

        ' Reached only after a successful update; the target form is shown first, then filled from
        ' gLOBALI and focused on txtSedGes.
        FrmAccertamento.Show()
        FrmAccertamento.txtDisplaycodfisc.Text = gLOBALI.Glob_CodiceFiscaleSoggetto
        FrmAccertamento.txtDisplayCog.Text = gLOBALI.Glob_CognomeSoggetto
        FrmAccertamento.txtDisplayDatAcq.Text = gLOBALI.Glob_DataAcquisizione
        FrmAccertamento.txtDisplayNumDom.Text = gLOBALI.Glob_NumDom
        FrmAccertamento.txtSedGes.Focus()
        Me.Close()

    End Sub

    'UpdateArt25 consente di modificare l'articolo 25

    Private Function UpdateArt25(ByVal Art25 As Boolean) As Boolean
        Try
            Dim CommandUpdDichiarazione As New OleDbCommand

            CommandUpdDichiarazione.Connection = gLOBALI.Cn_Domande
            CommandUpdDichiarazione.CommandText = "update dati_dichiarazione " & _
                                            " set Art25=@Art25 " & _
                                            " where anno = " & gLOBALI.Glob_AnnoCorrente & _
                                                   " and Cod_PatrAss = @Cod_PatrAss" & _
                                                   "  and Cod_Ufficio = @Cod_Ufficio" & _
                                                   " and Num_Domanda = @Num_Domanda "

            ' The four parameters are added in placeholder order, Art25 first, since OleDb matches
            ' them by position.
            CommandUpdDichiarazione.Parameters.Clear()

            If Art25 = True Then
                ' Ticked stores the text "comma5" and unticked stores NULL, which CaricaDati reads
                ' back as unticked.
                CommandUpdDichiarazione.Parameters.AddWithValue("@Art25", "comma5")
            Else
                CommandUpdDichiarazione.Parameters.AddWithValue("@Art25", DBNull.Value)
            End If

            CommandUpdDichiarazione.Parameters.AddWithValue("@Cod_PatrAss", gLOBALI.Glob_CodicePatronato)
            CommandUpdDichiarazione.Parameters.AddWithValue("@Cod_Ufficio", gLOBALI.Glob_CodiceUfficio)
            CommandUpdDichiarazione.Parameters.AddWithValue("@Num_Domanda", gLOBALI.Glob_NumeroDomanda)

            ' The affected-row count is not checked, so an update that matches no row still
            ' returns True.
            CommandUpdDichiarazione.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            ' The message is shown and False makes btnNext_Click exit, keeping this form open.
            MsgBox("ERRORE: " & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try


    End Function

End Class
