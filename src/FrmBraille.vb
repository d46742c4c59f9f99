' This form sets a Braille option and an email address for one of three services, chosen by
' gLOBALI.PrestazioneBraille ("0", "1" or "2"). On load, CaricaDati reads that service's flag and
' email from dati_domanda for the current application. If the email read is blank, it takes the
' Email from Dati_Dichiarazione instead, and then shows both values in the controls. Saving copies
' the controls into that service's gLOBALI fields and resets the other two services to False and
' "N", while the back button resets all three. The values are handed on only through gLOBALI,
' since the form writes nothing to the database.
Imports System.Data.OleDb
Public Class FrmBraille

    ''' <summary>
    ''' Validation runs only when the box is checked: first the empty test, then the pattern test.
    ''' Failing either exits with the form still open and every gLOBALI field unchanged.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        If chkBraille.Checked Then
            If String.IsNullOrEmpty(TxtMailBraille.Text.Trim) Then
                MsgBox("E' obbligatorio inserire l'indirizzo Email.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Not EmailAddressCheck(TxtMailBraille.Text.Trim) Then
                MsgBox("Indirizzo Email non compilato correttamente.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' Only the selected service receives the form values; the other two are reset so at
            ' most one service carries a Braille request. If PrestazioneBraille is not "0", "1" or
            ' "2", no branch runs, nothing is written, and the form still closes.
            If gLOBALI.PrestazioneBraille.Trim = "0" Then
                gLOBALI.Accertamento_CheckBraille = chkBraille.Checked
                gLOBALI.Accertamento_MailBraille = TxtMailBraille.Text.Trim

                gLOBALI.CollocMirato_CheckBraille = False    'reset per controllo check sul client
                gLOBALI.CollocMirato_MailBraille = "N"    'reset per controllo check sul client

                gLOBALI.Rived_CheckBraille = False    'reset per controllo check sul client
                gLOBALI.Rived_MailBraille = "N"    'reset per controllo check sul client

            ElseIf gLOBALI.PrestazioneBraille.Trim = "1" Then
                gLOBALI.Accertamento_CheckBraille = False    'reset per controllo check sul client
                gLOBALI.Accertamento_MailBraille = "N"    'reset per controllo check sul client

                gLOBALI.CollocMirato_CheckBraille = chkBraille.Checked
                gLOBALI.CollocMirato_MailBraille = TxtMailBraille.Text.Trim

                gLOBALI.Rived_CheckBraille = False    'reset per controllo check sul client
                gLOBALI.Rived_MailBraille = "N"    'reset per controllo check sul client
            ElseIf gLOBALI.PrestazioneBraille.Trim = "2" Then
                gLOBALI.Accertamento_CheckBraille = False    'reset per controllo check sul client
                gLOBALI.Accertamento_MailBraille = "N"    'reset per controllo check sul client

                gLOBALI.CollocMirato_CheckBraille = False    'reset per controllo check sul client
                gLOBALI.CollocMirato_MailBraille = "N"    'reset per controllo check sul client

                gLOBALI.Rived_CheckBraille = chkBraille.Checked
                gLOBALI.Rived_MailBraille = TxtMailBraille.Text.Trim
            End If

        Else
            ' With the box unchecked the email is not validated at all, and every service goes
            ' back to False and "N".
            gLOBALI.Accertamento_CheckBraille = False    'reset per controllo check sul client
            gLOBALI.Accertamento_MailBraille = "N"    'reset per controllo check sul client

            gLOBALI.CollocMirato_CheckBraille = False    'reset per controllo check sul client
            gLOBALI.CollocMirato_MailBraille = "N"    'reset per controllo check sul client

            gLOBALI.Rived_CheckBraille = False    'reset per controllo check sul client
            gLOBALI.Rived_MailBraille = "N"    'reset per controllo check sul client
        End If
        Me.Close()
    End Sub

    Public Function EmailAddressCheck(ByVal emailAddress As String) As Boolean
        Dim pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim emailAddressMatch As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(emailAddress, pattern)
        If emailAddressMatch.Success Then
            EmailAddressCheck = True
        Else
            EmailAddressCheck = False
        End If
    End Function

    ''' <summary>
    ''' Going back discards any choice by resetting all three services, whatever was loaded or
    ''' typed.
    ''' </summary>
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        gLOBALI.Accertamento_CheckBraille = False    'reset per controllo check sul client
        gLOBALI.Accertamento_MailBraille = "N"    'reset per controllo check sul client

        gLOBALI.CollocMirato_CheckBraille = False    'reset per controllo check sul client
        gLOBALI.CollocMirato_MailBraille = "N"    'reset per controllo check sul client

        gLOBALI.Rived_CheckBraille = False    'reset per controllo check sul client
        gLOBALI.Rived_MailBraille = "N"    'reset per controllo check sul client

        Me.Close()
    End Sub

    ''' <summary>
    ''' With an empty or Nothing PrestazioneBraille nothing is read, and the controls keep their
    ''' designer defaults.
    ''' </summary>
    Private Sub FrmBraille_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not String.IsNullOrEmpty(gLOBALI.PrestazioneBraille) Then
            CaricaDati(gLOBALI.PrestazioneBraille)
        End If
    End Sub

    ''' <summary>
    ''' OleDb binds "?" markers by position, so these four must be added in the same order as the
    ''' where clause: anno, Cod_PatrAss, Cod_Ufficio, Num_Domanda. A Nothing code is sent as an
    ''' empty string, which then matches only rows whose code is empty.
    ''' </summary>
    Private Sub AggiungiParametriDomanda(ByVal cmd As OleDbCommand)
        cmd.Parameters.AddWithValue("?", CInt(gLOBALI.Glob_AnnoCorrente))
        cmd.Parameters.AddWithValue("?", If(gLOBALI.Glob_CodicePatronato, String.Empty))
        cmd.Parameters.AddWithValue("?", If(gLOBALI.Glob_CodiceUfficio, String.Empty))
        cmd.Parameters.AddWithValue("?", If(gLOBALI.Glob_NumeroDomanda, String.Empty))
    End Sub

    ''' <summary>
    ''' The three branches have the same shape and differ only in the column prefix (Accertamento_,
    ''' CollocMirato_, Rived_) and in the gLOBALI fields they fill. A Prestazione value outside "0"
    ''' to "2" does nothing.
    ''' </summary>
    Private Sub CaricaDati(ByVal Prestazione As String)
        If Prestazione = "0" Then
            Dim cmConta As OleDbCommand = New OleDbCommand("select Accertamento_CheckBraille, Accertamento_MailBraille from dati_domanda " & _
                      " where anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and Num_Domanda = ? " & _
                      " ", gLOBALI.Cn_Domande)
            AggiungiParametriDomanda(cmConta)
            ' ExecuteReader needs gLOBALI.Cn_Domande to be open already, because this form never
            ' opens or closes it.
            Dim drLeggi As OleDbDataReader = cmConta.ExecuteReader

            ' Only the first matching row is used. With no row, Read returns False and the
            ' controls show whatever the gLOBALI fields already held.
            If drLeggi.Read AndAlso drLeggi.HasRows Then
                ' Only "S" after trimming and upper-casing sets the flag, so " s " gives True. Any
                ' other value, or a null, leaves the gLOBALI flag as it was rather than setting it
                ' to False.
                If Not IsDBNull(drLeggi.Item("Accertamento_CheckBraille")) AndAlso CStr(drLeggi.Item("Accertamento_CheckBraille")).Trim.ToUpper = "S" Then gLOBALI.Accertamento_CheckBraille = True
                If Not IsDBNull(drLeggi.Item("Accertamento_MailBraille")) Then gLOBALI.Accertamento_MailBraille = drLeggi.Item("Accertamento_MailBraille").ToString
                ' A null column leaves the earlier gLOBALI email in place, so this blank test sees
                ' that earlier value. Only a blank result falls back to the declaration email.
                If gLOBALI.Accertamento_MailBraille.Trim = "" Then
                    cmConta = New OleDbCommand("select Email from Dati_Dichiarazione " & _
                      " where anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and Num_Domanda = ? " & _
                      " ", gLOBALI.Cn_Domande)
                    AggiungiParametriDomanda(cmConta)
                    ' The first reader must be closed before the second query runs, because an
                    ' OleDb connection can't hold two open readers at once.
                    drLeggi.Close()
                    drLeggi = cmConta.ExecuteReader

                    If drLeggi.Read AndAlso drLeggi.HasRows Then
                        If Not IsDBNull(drLeggi.Item("Email")) Then gLOBALI.Accertamento_MailBraille = drLeggi.Item("Email").ToString
                    End If
                End If
            End If
            ' This one Close covers both cases, since drLeggi is either the first reader or the
            ' reader that replaced it.
            drLeggi.Close()
            ' The controls are filled from gLOBALI rather than straight from the reader, so they
            ' show defaults when no row was found.
            chkBraille.Checked = gLOBALI.Accertamento_CheckBraille
            TxtMailBraille.Text = gLOBALI.Accertamento_MailBraille

        ElseIf Prestazione = "1" Then
            ' This is the same flow as the "0" branch, using the CollocMirato_ columns and fields.
            Dim cmConta As OleDbCommand = New OleDbCommand("select CollocMirato_CheckBraille, CollocMirato_MailBraille from dati_domanda " & _
                      " where anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and Num_Domanda = ? " & _
                      " ", gLOBALI.Cn_Domande)
            AggiungiParametriDomanda(cmConta)
            Dim drLeggi As OleDbDataReader = cmConta.ExecuteReader
            If drLeggi.Read AndAlso drLeggi.HasRows Then
                If Not IsDBNull(drLeggi.Item("CollocMirato_CheckBraille")) AndAlso CStr(drLeggi.Item("CollocMirato_CheckBraille")).Trim.ToUpper = "S" Then gLOBALI.CollocMirato_CheckBraille = True
                If Not IsDBNull(drLeggi.Item("CollocMirato_MailBraille")) Then gLOBALI.CollocMirato_MailBraille = drLeggi.Item("CollocMirato_MailBraille").ToString
                If gLOBALI.CollocMirato_MailBraille.Trim = "" Then
                    cmConta = New OleDbCommand("select Email from Dati_Dichiarazione " & _
                     " where anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and Num_Domanda = ? " & _
                     " ", gLOBALI.Cn_Domande)
                    AggiungiParametriDomanda(cmConta)
                    drLeggi.Close()
                    drLeggi = cmConta.ExecuteReader

                    If drLeggi.Read AndAlso drLeggi.HasRows Then
                        If Not IsDBNull(drLeggi.Item("Email")) Then gLOBALI.CollocMirato_MailBraille = drLeggi.Item("Email").ToString
                    End If
                End If
            End If
            drLeggi.Close()
            chkBraille.Checked = gLOBALI.CollocMirato_CheckBraille
            TxtMailBraille.Text = gLOBALI.CollocMirato_MailBraille
        ElseIf Prestazione = "2" Then
            ' This is the same flow as the "0" branch, using the Rived_ columns and fields.
            Dim cmConta As OleDbCommand = New OleDbCommand("select Rived_CheckBraille, Rived_MailBraille from dati_domanda " & _
                      " where anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and Num_Domanda = ? " & _
                      " ", gLOBALI.Cn_Domande)
            AggiungiParametriDomanda(cmConta)
            Dim drLeggi As OleDbDataReader = cmConta.ExecuteReader
            If drLeggi.Read AndAlso drLeggi.HasRows Then
                If Not IsDBNull(drLeggi.Item("Rived_CheckBraille")) AndAlso CStr(drLeggi.Item("Rived_CheckBraille")).Trim.ToUpper = "S" Then gLOBALI.Rived_CheckBraille = True
                If Not IsDBNull(drLeggi.Item("Rived_MailBraille")) Then gLOBALI.Rived_MailBraille = drLeggi.Item("Rived_MailBraille").ToString
                If gLOBALI.Rived_MailBraille.Trim = "" Then
                    cmConta = New OleDbCommand("select Email from Dati_Dichiarazione " & _
                      " where anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and Num_Domanda = ? " & _
                      " ", gLOBALI.Cn_Domande)
                    AggiungiParametriDomanda(cmConta)
                    drLeggi.Close()
                    drLeggi = cmConta.ExecuteReader

                    If drLeggi.Read AndAlso drLeggi.HasRows Then
                        If Not IsDBNull(drLeggi.Item("Email")) Then gLOBALI.Rived_MailBraille = drLeggi.Item("Email").ToString
                    End If
                End If
            End If
            drLeggi.Close()
            ' Whatever is shown here goes back into gLOBALI only after the user saves, which then
            ' applies the validation in btnSalva_Click.
            chkBraille.Checked = gLOBALI.Rived_CheckBraille
            TxtMailBraille.Text = gLOBALI.Rived_MailBraille
        End If

    End Sub


End Class
