' Edits the event-description fields of one practice record in table Surroga_B. The record is
' keyed by year, patronato code, office code and practice number, all read from global values. On
' load, CaricaDati copies the row into the text boxes and check boxes, and InitForm then enables
' or locks the controls according to the global ModalitaFlusso. Saving runs ControllaDatiE and, if
' it passes, updates the same row. Deleting blanks the same columns with an update instead of
' removing the row. Both write paths use the shared connection Cn_Domande and dispose the form
' afterwards, whether or not the command succeeded.
Imports System.Data.OleDb

Public Class Frm_DescEvento

  Private Sub Frm_DescEvento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' Loading comes before InitForm. Setting ChkProcedimentoCiv.Checked while loading can fire its
    ' CheckedChanged handler and enable TxtUfficioGiudiziario, and InitForm then sets Enabled
    ' again for the current mode.
    Call CaricaDati()
    Call InitForm()

  End Sub

  Public Sub InitForm()

    ' A mode other than these two leaves every control as the designer set it.
    Select Case ModalitaFlusso
      Case TipoModalitaFlusso.Variazione
        ' In Variazione mode the office box is enabled here even if the civil-procedure box is
        ' unchecked, until that box is toggled.
        TxtDescrizioneEvento.Enabled = True

        TxtTestimoni.Enabled = True
        TxtAutIntervenute.Enabled = True
        ChkDenunciaAss.Enabled = True
        ChkProcedimentoCiv.Enabled = True

        TxtUfficioGiudiziario.Enabled = True
        btnCancella.Visible = True
        btnSalva.Visible = True

      Case TipoModalitaFlusso.Consultazione 'lettura
        TxtDescrizioneEvento.Enabled = False

        TxtTestimoni.Enabled = False
        TxtAutIntervenute.Enabled = False
        ChkDenunciaAss.Enabled = False
        ChkProcedimentoCiv.Enabled = False

        TxtUfficioGiudiziario.Enabled = False


        TxtUfficioGiudiziario.Enabled = False
        btnCancella.Visible = False
        btnSalva.Visible = False

    End Select

  End Sub

#Region "Pulsanti - Salva, Annulla, Ripristina, Cancella"

  Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click

    Dim Passato As Object
    ' ControllaDatiE has no declared return type, so it returns a boxed Boolean that is compared
    ' with False below.
    Passato = ControllaDatiE()

    Dim dr As OleDbDataReader
    Dim max As String
    Dim InsertComm As OleDbCommand

    If Passato = False Then
      Exit Sub
    Else
      max = "0"
      dr = New OleDbCommand("Select max(Id_SoggettoSurroga)as MaxId from Dati_SoggettoSurroga", Cn_Domande).ExecuteReader

      If dr.Read AndAlso dr.HasRows AndAlso Not IsDBNull(dr(0)) Then
        If Not IsDBNull(dr("MaxId")) Then
          max = dr("MaxId")
        End If
      End If
      dr.Close()

      InsertComm = New OleDbCommand

      Try

        ' The OleDb provider binds parameters by position, so the Add calls below must follow the
        ' order of the placeholders in this statement.
        InsertComm.CommandText = "update Surroga_B  set DescrizioneEvento=@DescrizioneEvento,Testimoni=@Testimoni,Autorità=@Autorità,Denuncia=@Denuncia,ProcCivile=@ProcCivile,ufficioGiudiziario=@ufficioGiudiziario " & _
                                 "Where Anno = @Anno AND Cod_Patronato = @Cod_Patronato AND Cod_Ufficio = @Cod_Ufficio AND Numero_Pratica = @Numero_Pratica"



        InsertComm.Connection = Cn_Domande
        InsertComm.Parameters.Add("@DescrizioneEvento", TxtDescrizioneEvento.Text)

        InsertComm.Parameters.Add("@Testimoni", TxtTestimoni.Text)
        InsertComm.Parameters.Add("@Autorità", TxtAutIntervenute.Text)

        ' Check boxes are stored as "S" or "N"; CaricaDati treats only "S" as checked.
        If ChkDenunciaAss.Checked = True Then
          InsertComm.Parameters.Add("@Denuncia", "S")
        Else
          InsertComm.Parameters.Add("@Denuncia", "N")
        End If

        If ChkProcedimentoCiv.Checked = True Then
          InsertComm.Parameters.Add("@ProcCivile", "S")
        Else
          InsertComm.Parameters.Add("@ProcCivile", "N")
        End If

        InsertComm.Parameters.Add("@ufficioGiudiziario", TxtUfficioGiudiziario.Text)

        ' Appending "" turns a global that is Nothing into an empty string, so the key parameter
        ' is never null.
        InsertComm.Parameters.AddWithValue("@Anno", Glob_AnnoCorrente & "")
        InsertComm.Parameters.AddWithValue("@Cod_Patronato", Glob_CodicePatronato & "")
        InsertComm.Parameters.AddWithValue("@Cod_Ufficio", Glob_CodiceUfficio & "")
        InsertComm.Parameters.AddWithValue("@Numero_Pratica", Glob_NumeroDomanda & "")

        ' If no row matches the key, zero rows are updated and the success message is still shown.
        InsertComm.ExecuteNonQuery()
        MsgBox("Dati correttamente salvati", MsgBoxStyle.Information)

      Catch Ex As Exception

        MsgBox("Errore Imprevisto: " & Ex.Message, MsgBoxStyle.Critical)

      End Try

      ' The form is disposed after both success and error, so the user cannot retry without
      ' reopening it.
      Call Dispose()

    End If

  End Sub

  Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click

    ' Closes without writing anything to the database.
    Call Close()

  End Sub

#End Region

  Public Sub CaricaDati()
    Dim dr As OleDbDataReader
    Dim cmd As String
    Dim SelectComm As OleDbCommand
    cmd = " select * from Surroga_B WHERE Anno = @Anno AND Cod_Patronato = @Cod_Patronato AND Cod_Ufficio = @Cod_Ufficio AND Numero_pratica = @Numero_pratica"
    SelectComm = New OleDbCommand(cmd, Cn_Domande)
    SelectComm.Parameters.AddWithValue("@Anno", Glob_AnnoCorrente & "")
    SelectComm.Parameters.AddWithValue("@Cod_Patronato", Glob_CodicePatronato & "")
    SelectComm.Parameters.AddWithValue("@Cod_Ufficio", Glob_CodiceUfficio & "")
    SelectComm.Parameters.AddWithValue("@Numero_pratica", Glob_NumeroDomanda & "")
    ' The reader is opened before the Try, so the Finally only closes a reader that was actually
    ' created.
    dr = SelectComm.ExecuteReader
    Try

    ' Only the first matching row is read; with no match the controls keep their design-time
    ' values.
    If dr.Read AndAlso dr.HasRows Then

      If Not IsDBNull(dr("DescrizioneEvento")) Then
        TxtDescrizioneEvento.Text = dr("DescrizioneEvento").ToString
      End If

      If Not IsDBNull(dr("Testimoni")) Then
        TxtTestimoni.Text = dr("Testimoni").ToString
      End If
      If Not IsDBNull(dr("Autorità")) Then
        TxtAutIntervenute.Text = dr("Autorità").ToString
      End If

      ' And evaluates both sides. A DBNull value gives "" from ToString, so a null column leaves
      ' the box unchecked.
      If Not IsDBNull(dr("Denuncia")) And dr("Denuncia").ToString = "S" Then
        ChkDenunciaAss.Checked = True
      Else
        ChkDenunciaAss.Checked = False
      End If

      If Not IsDBNull(dr("ProcCivile")) And dr("ProcCivile").ToString = "S" Then
        ChkProcedimentoCiv.Checked = True
      Else
        ChkProcedimentoCiv.Checked = False
      End If

      If Not IsDBNull(dr("ufficioGiudiziario")) Then
        TxtUfficioGiudiziario.Text = dr("ufficioGiudiziario").ToString
      End If

    End If
    Finally
      dr.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Unchecking also clears the office text, so a save afterwards writes an empty string for
  ''' ufficioGiudiziario.
  ''' </summary>
  Private Sub ChkProcedimentoCiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkProcedimentoCiv.CheckedChanged
    If ChkProcedimentoCiv.Checked Then
      TxtUfficioGiudiziario.Enabled = True
    Else
      TxtUfficioGiudiziario.Enabled = False
      TxtUfficioGiudiziario.Text = ""
    End If

  End Sub

  ''' <summary>
  ''' Runs without ControllaDatiE or a confirmation prompt. It writes "" to all six columns, and a
  ''' later load shows both boxes unchecked because "" is not "S".
  ''' </summary>
  Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click

    Dim dr As OleDbDataReader
    Dim max As String
    Dim UpdateComm As OleDbCommand

    max = "0"
    dr = New OleDbCommand("Select max(Id_SoggettoSurroga)as MaxId from Dati_SoggettoSurroga", Cn_Domande).ExecuteReader

    If dr.Read AndAlso dr.HasRows AndAlso Not IsDBNull(dr(0)) Then
      If Not IsDBNull(dr("MaxId")) Then
        max = dr("MaxId")
      End If
    End If
    dr.Close()

    UpdateComm = New OleDbCommand

    Try

      UpdateComm.CommandText = "update Surroga_B  set DescrizioneEvento=@DescrizioneEvento,Testimoni=@Testimoni,Autorità=@Autorità,Denuncia=@Denuncia,ProcCivile=@ProcCivile,ufficioGiudiziario=@ufficioGiudiziario " & _
                               "Where Anno = @Anno AND Cod_Patronato = @Cod_Patronato AND Cod_Ufficio = @Cod_Ufficio AND Numero_Pratica = @Numero_Pratica"

      UpdateComm.Connection = Cn_Domande
      UpdateComm.Parameters.Add("@DescrizioneEvento", "")

      UpdateComm.Parameters.Add("@Testimoni", "")
      UpdateComm.Parameters.Add("@Autorità", "")

      ' Both branches add "", so the check box state does not affect what is written.
      If ChkDenunciaAss.Checked = True Then
        UpdateComm.Parameters.Add("@Denuncia", "")
      Else
        UpdateComm.Parameters.Add("@Denuncia", "")
      End If

      If ChkProcedimentoCiv.Checked = True Then
        UpdateComm.Parameters.Add("@ProcCivile", "")
      Else
        UpdateComm.Parameters.Add("@ProcCivile", "")
      End If

      UpdateComm.Parameters.Add("@ufficioGiudiziario", "")

      UpdateComm.Parameters.AddWithValue("@Anno", Glob_AnnoCorrente & "")
      UpdateComm.Parameters.AddWithValue("@Cod_Patronato", Glob_CodicePatronato & "")
      UpdateComm.Parameters.AddWithValue("@Cod_Ufficio", Glob_CodiceUfficio & "")
      UpdateComm.Parameters.AddWithValue("@Numero_Pratica", Glob_NumeroDomanda & "")

      UpdateComm.ExecuteNonQuery()
      MsgBox("Cancellazione correttamente effettuata", MsgBoxStyle.Information)

    Catch Ex As Exception

      MsgBox("Errore Imprevisto: " & Ex.Message, MsgBoxStyle.Critical)

    End Try

    Call Dispose()
  End Sub

#Region "Controllo Formale Pagina"

  ''' <summary>
  ''' Returns False at the first failed rule, after showing its message, and True otherwise. For
  ''' example, a filled description with civil procedure checked and an empty office fails the
  ''' second rule.
  ''' </summary>
  Public Function ControllaDatiE()

    If TxtDescrizioneEvento.Text = "" Then
      MsgBox("Inserire la descrizione dell'evento", MsgBoxStyle.Information)

      Return False
    End If

    ' The office is required only when civil procedure is checked; with the box unchecked an empty
    ' office passes.
    If ChkProcedimentoCiv.Checked And TxtUfficioGiudiziario.Text = "" Then
      MsgBox("Inserire l'ufficio del procedimento", MsgBoxStyle.Information)

      Return False
    End If

    Return True
  End Function

#End Region

End Class
