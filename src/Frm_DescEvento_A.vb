' A Windows form for viewing or editing the event-description fields (description, witnesses,
' authorities, report flag, civil-procedure flag, judicial office) of one Surroga_A row, which is
' picked by the four global keys year, patronato code, office code and application number over the
' shared connection Cn_Domande. On load, CaricaDati fills the controls from that row, then
' InitForm enables or disables them according to ModalitaFlusso. Saving first passes
' ControllaDatiE and then writes the control values back with an UPDATE, while clearing writes
' empty strings to the same columns. Both buttons dispose the form after their message, whether
' the UPDATE succeeded or not.
Imports System.data.oledb

Public Class Frm_DescEvento_A

    Private Sub FrmDescEvento_A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' carica dati già esistenti
        CaricaDati()
        ' InitForm must run after CaricaDati: setting ChkProcedimentoCiv during loading can fire
        ' its CheckedChanged handler and enable TxtUfficioGiudiziario, and in consultation mode
        ' InitForm then disables it again.
        InitForm()

    End Sub
    ''' <summary>
    ''' Blanks the event data rather than deleting the row: the UPDATE keeps the Surroga_A record
    ''' but sets all six fields to empty strings.
    ''' </summary>
    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click
        Dim cmd As OleDbCommand
        Dim dtrGen As OleDbDataReader
        Dim IdSugg As String = "0"
        Dim sSQL As String

        sSQL = "Select max(Id_SoggettoSurroga)as MaxId from Dati_SoggettoSurroga"
        cmd = New OleDbCommand(sSQL, Cn_Domande)
        dtrGen = cmd.ExecuteReader()
        If Not dtrGen.Read() Then
        ElseIf Not dtrGen.HasRows Then
        Else
            If Not IsDBNull(dtrGen(0)) Then
                If Not IsDBNull(dtrGen.Item("MaxId")) Then
                    IdSugg = dtrGen.Item("MaxId")
                End If
            End If
        End If
        dtrGen.Close()

        Dim MyCommand As New OleDbCommand
        Try

            ' *** creazione comando update
            MyCommand.CommandText = "update Surroga_A  set DescrizioneEvento=@DescrizioneEvento,Testimoni=@Testimoni,Autorità=@Autorità,Denuncia=@Denuncia,ProcCivile=@ProcCivile,ufficioGiudiziario=@ufficioGiudiziario Where Anno = @Anno AND Cod_Patronato = @Cod_Patronato AND Cod_Ufficio = @Cod_Ufficio AND Numero_Domanda = @Numero_Domanda"
            MyCommand.Connection = Cn_Domande
            ' OleDb binds parameters by position, not by name, so the Add calls must follow the
            ' order of the placeholders in the SQL: the six SET values first, then the four WHERE
            ' keys.
            MyCommand.Parameters.Add("@DescrizioneEvento", "")
            MyCommand.Parameters.Add("@Testimoni", "")
            MyCommand.Parameters.Add("@Autorità", "")
            If ChkDenunciaAss.Checked Then
                ' An empty Denuncia or ProcCivile value is neither "S" nor "N", so CaricaDati
                ' reads it back as unchecked.
                MyCommand.Parameters.Add("@Denuncia", "")
            Else
                MyCommand.Parameters.Add("@Denuncia", "")
            End If

            If ChkProcedimentoCiv.Checked Then
                MyCommand.Parameters.Add("@ProcCivile", "")
            Else
                MyCommand.Parameters.Add("@ProcCivile", "")
            End If
            MyCommand.Parameters.Add("@ufficioGiudiziario", "")
            ' Concatenating with an empty string passes each global key as a String, and a Nothing
            ' value becomes an empty string.
            MyCommand.Parameters.Add("@Anno", Glob_AnnoCorrente & "")
            MyCommand.Parameters.Add("@Cod_Patronato", Glob_CodicePatronato & "")
            MyCommand.Parameters.Add("@Cod_Ufficio", Glob_CodiceUfficio & "")
            MyCommand.Parameters.Add("@Numero_Domanda", Glob_NumeroDomanda & "")
            MyCommand.ExecuteNonQuery()
            MsgBox("Cancellazione correttamente effettuata", MsgBoxStyle.Information)

        Catch ex As Exception
            MsgBox("Errore Imprevisto: " & ex.Message, MsgBoxStyle.Critical)
        End Try

        ' Runs after both success and failure, so the form is closed even when the UPDATE threw.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' In Variazione mode the judicial office box is enabled even when the civil-procedure box is
    ''' unchecked, until the checkbox handler next runs. Modes other than the two listed leave the
    ''' controls unchanged.
    ''' </summary>
    Public Sub InitForm()

        Select Case ModalitaFlusso
            Case TipoModalitaFlusso.Variazione

                Me.TxtDescrizioneEvento.Enabled = True
                Me.TxtTestimoni.Enabled = True
                Me.TxtAutIntervenute.Enabled = True
                Me.ChkDenunciaAss.Enabled = True
                Me.ChkProcedimentoCiv.Enabled = True
                Me.TxtUfficioGiudiziario.Enabled = True
                Me.btnCancella.Visible = True
                Me.btnSalva.Visible = True
            Case TipoModalitaFlusso.Consultazione

                ' Consultation mode is read-only: every input is disabled and both the save and
                ' clear buttons are hidden.
                Me.btnSalva.Enabled = False
                Me.TxtDescrizioneEvento.Enabled = False
                Me.TxtTestimoni.Enabled = False
                Me.TxtAutIntervenute.Enabled = False
                Me.ChkDenunciaAss.Enabled = False
                Me.ChkProcedimentoCiv.Enabled = False
                Me.TxtUfficioGiudiziario.Enabled = False
                Me.TxtUfficioGiudiziario.Enabled = False
                Me.btnCancella.Visible = False
                Me.btnSalva.Visible = False

        End Select

    End Sub

    ''' <summary>
    ''' Reads at most the first matching row; the four keys are expected to identify a single
    ''' Surroga_A record.
    ''' </summary>
    Public Sub CaricaDati()

        Dim sSQL As String
        Dim dtrGen As OleDbDataReader
        Dim cmd As OleDbCommand

        sSQL = "select * from Surroga_A WHERE Anno = @Anno AND Cod_Patronato = @Cod_Patronato" _
                & " AND Cod_Ufficio = @Cod_Ufficio AND Numero_Domanda = @Numero_Domanda"
        cmd = New OleDbCommand(sSQL, Cn_Domande)
        cmd.Parameters.Add("@Anno", Glob_AnnoCorrente & "")
        cmd.Parameters.Add("@Cod_Patronato", Glob_CodicePatronato & "")
        cmd.Parameters.Add("@Cod_Ufficio", Glob_CodiceUfficio & "")
        cmd.Parameters.Add("@Numero_Domanda", Glob_NumeroDomanda & "")

        dtrGen = cmd.ExecuteReader()
        ' With no matching row the controls keep their designer defaults, which lets a new record
        ' be entered on this form, although saving only UPDATEs and changes no rows in that case.
        If Not dtrGen.Read() Then
            dtrGen.Close()
            Exit Sub
        ElseIf Not dtrGen.HasRows Then
            dtrGen.Close()
            Exit Sub
        Else

            If Not IsDBNull(dtrGen.Item("DescrizioneEvento")) Then Me.TxtDescrizioneEvento.Text = dtrGen.Item("DescrizioneEvento").ToString()
            If Not IsDBNull(dtrGen.Item("Testimoni")) Then Me.TxtTestimoni.Text = dtrGen.Item("Testimoni").ToString()
            If Not IsDBNull(dtrGen.Item("Autorità")) Then Me.TxtAutIntervenute.Text = dtrGen.Item("Autorità").ToString()
            ' `And` evaluates both sides; DBNull.ToString gives an empty string, so a null column
            ' compares unequal to "S" and leaves the box unchecked. Only the exact value "S"
            ' checks it.
            If Not IsDBNull(dtrGen.Item("Denuncia")) And dtrGen.Item("Denuncia").ToString() = "S" Then Me.ChkDenunciaAss.Checked = True Else Me.ChkDenunciaAss.Checked = False
            If Not IsDBNull(dtrGen.Item("ProcCivile")) And dtrGen.Item("ProcCivile").ToString() = "S" Then Me.ChkProcedimentoCiv.Checked = True Else Me.ChkProcedimentoCiv.Checked = False
            ' Loaded after the checkbox, so any clearing of this text by
            ' ChkProcedimentoCiv_CheckedChanged happens before the stored value is written.
            If Not IsDBNull(dtrGen.Item("ufficioGiudiziario")) Then Me.TxtUfficioGiudiziario.Text = dtrGen.Item("ufficioGiudiziario").ToString()
            dtrGen.Close()

        End If


    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validation comes first; on failure the form stays open with its data so the user can correct
    ''' it.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        If ControllaDatiE() = False Then
            Exit Sub
        Else
            ' *** carica ID_Soggetto ***
            Dim cmd As OleDbCommand
            Dim dtrGen As OleDbDataReader
            Dim IdSugg As String = "0"
            Dim sSQL As String

            sSQL = "Select max(Id_SoggettoSurroga)as MaxId from Dati_SoggettoSurroga"
            cmd = New OleDbCommand(sSQL, Cn_Domande)
            dtrGen = cmd.ExecuteReader()
            If Not dtrGen.Read() Then
            ElseIf Not dtrGen.HasRows Then
            Else
                If Not IsDBNull(dtrGen(0)) Then
                    If Not IsDBNull(dtrGen.Item("MaxId")) Then
                        IdSugg = dtrGen.Item("MaxId")
                    End If
                End If
            End If
            dtrGen.Close()
            ' *** fine carica ID Soggetto ***

            Dim MyCommand As New OleDbCommand
            Try

                ' *** creazione comando update
            
                MyCommand.CommandText = "update Surroga_A  set DescrizioneEvento=@DescrizioneEvento,Testimoni=@Testimoni,Autorità=@Autorità,Denuncia=@Denuncia,ProcCivile=@ProcCivile,ufficioGiudiziario=@ufficioGiudiziario Where Anno = @Anno AND Cod_Patronato = @Cod_Patronato AND Cod_Ufficio = @Cod_Ufficio AND Numero_Domanda = @Numero_Domanda"

                MyCommand.Connection = Cn_Domande
                MyCommand.Parameters.Add("@DescrizioneEvento", Me.TxtDescrizioneEvento.Text)
                MyCommand.Parameters.Add("@Testimoni", Me.TxtTestimoni.Text)
                MyCommand.Parameters.Add("@Autorità", Me.TxtAutIntervenute.Text)
                ' The two flags are stored as "S" or "N", matching the "S" test in CaricaDati.
                If ChkDenunciaAss.Checked Then
                    MyCommand.Parameters.Add("@Denuncia", "S")
                Else
                    MyCommand.Parameters.Add("@Denuncia", "N")
                End If

                If ChkProcedimentoCiv.Checked Then
                    MyCommand.Parameters.Add("@ProcCivile", "S")
                Else
                    MyCommand.Parameters.Add("@ProcCivile", "N")
                End If
                MyCommand.Parameters.Add("@ufficioGiudiziario", Me.TxtUfficioGiudiziario.Text)
                MyCommand.Parameters.Add("@Anno", Glob_AnnoCorrente & "")
                MyCommand.Parameters.Add("@Cod_Patronato", Glob_CodicePatronato & "")
                MyCommand.Parameters.Add("@Cod_Ufficio", Glob_CodiceUfficio & "")
                MyCommand.Parameters.Add("@Numero_Domanda", Glob_NumeroDomanda & "")
                ' The number of affected rows is not checked, so the success message also appears
                ' when no row matches the keys.
                MyCommand.ExecuteNonQuery()
                MsgBox("Dati correttamente salvati", MsgBoxStyle.Information)

            Catch ex As Exception
                MsgBox("Errore Imprevisto: " & ex.Message, MsgBoxStyle.Critical)
            End Try

            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Unchecking also empties the office text, so a saved record cannot keep an office without the
    ''' civil-procedure flag.
    ''' </summary>
    Private Sub ChkProcedimentoCiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkProcedimentoCiv.CheckedChanged
        If Me.ChkProcedimentoCiv.Checked = True Then
            Me.TxtUfficioGiudiziario.Enabled = True
        Else
            Me.TxtUfficioGiudiziario.Enabled = False
            Me.TxtUfficioGiudiziario.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Has no declared return type, so it returns Object. It yields True only when the description
    ''' is non-empty and, if the civil-procedure box is checked, the office is non-empty as well.
    ''' Otherwise it shows the first failing message and falls through to False.
    ''' </summary>
    Public Function ControllaDatiE()
        If Me.TxtDescrizioneEvento.Text = "" Then
            MsgBox("Inserire la descrizione dell'evento", MsgBoxStyle.Information)
        ElseIf Me.ChkProcedimentoCiv.Checked = True And Me.TxtUfficioGiudiziario.Text = "" Then
            MsgBox("Inserire l'ufficio del procedimento", MsgBoxStyle.Information)
        Else
            Return True
        End If
        Return False
    End Function

End Class
