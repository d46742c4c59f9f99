' Reads visit and declaration data for the current application over the OleDb connection
' Cn_Domande, keyed by the globals for year, patronato code, office code and application number.
' VisitaEsistente reports whether a Dati_Visita row exists. ControllaAsl resolves an ASL code,
' first from the declaration and, if blank, from the 'R0' soggetto row. When that code matches
' Glob_CodiceAslRomaA, it clears and locks the blind/deaf checkboxes. Both need Cn_Domande open.
Imports System.Data.OleDb
Partial Public Class FrmAccertamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a flag into the text "1" for True and "0" for False.
    ''' </summary>
    Public Function B_To_S(ByVal valore As Boolean) As String
        If valore = True Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

    Function VisitaEsistente() As Boolean
        ' OleDb binds ? placeholders by position, so the AddWithValue calls must follow the
        ' query's column order; the parameter names are ignored.
        Dim cmdVisita As New OleDbCommand("select * from Dati_Visita where anno = ?" & _
                                               " and cod_patrass = ?  " & _
                                                 " and Cod_Ufficio = ?" & _
                                             " and Num_Domanda = ?", Cn_Domande)
        cmdVisita.Parameters.AddWithValue("@anno", Glob_AnnoCorrente)
        cmdVisita.Parameters.AddWithValue("@cod_patrass", Glob_CodicePatronato)
        cmdVisita.Parameters.AddWithValue("@Cod_Ufficio", Glob_CodiceUfficio)
        cmdVisita.Parameters.AddWithValue("@Num_Domanda", Glob_NumeroDomanda)
        Dim rsVisita As OleDbDataReader = cmdVisita.ExecuteReader

        Try
            ' Read returns False when there is no row, so that test alone decides the result;
            ' Finally closes the reader even after Return.
            If rsVisita.Read = False OrElse rsVisita.HasRows = False Then
                Return False
            Else
                Return True
            End If
        Finally
            rsVisita.Close()
        End Try
    End Function


    Private Sub btmAgenda_Click_1(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs)

        FrmAgenda.ShowDialog()

    End Sub

    Sub ControllaAsl()

        Dim vAsl As String

        Dim cmdAsl As New OleDbCommand("select codasldim from dati_dichiarazione where anno = ?" & _
                                              " and Cod_PatrAss = ?" & _
                                                " and Cod_Ufficio = ?" & _
                                                " and Num_Domanda = ?  ", Cn_Domande)
        cmdAsl.Parameters.AddWithValue("@anno", Glob_AnnoCorrente)
        cmdAsl.Parameters.AddWithValue("@Cod_PatrAss", Glob_CodicePatronato)
        cmdAsl.Parameters.AddWithValue("@Cod_Ufficio", Glob_CodiceUfficio)
        cmdAsl.Parameters.AddWithValue("@Num_Domanda", Glob_NumeroDomanda)
        Dim rsAsl As OleDbDataReader = cmdAsl.ExecuteReader
        ' Starts blank so a missing row or a null column leaves vAsl blank and triggers the
        ' fallback only when a row existed.
        vAsl = ""

        If rsAsl.Read = True AndAlso rsAsl.HasRows = True Then
            If Not IsDBNull(rsAsl("codasldim")) Then
                vAsl = rsAsl("codasldim").ToString
            End If
            ' The first reader is closed before the fallback query runs on the same connection.
            rsAsl.Close()
            If Trim(vAsl).Length = 0 Then
                Try
                    ' Fallback uses differently named key columns (Cod_Patronato, Num_Pratica) but
                    ' fills them with the same globals in the same order; any error here is
                    ' swallowed and leaves vAsl blank.
                    Dim cmdAslRes As New OleDbCommand("select CodAslRes from dati_soggetto where anno = ?" & _
                                                  " and Cod_Patronato = ?" & _
                                                " and Cod_Ufficio = ?" & _
                                                " and Num_Pratica = ? and tipologia_soggetto = 'R0'  ", Cn_Domande)
                    cmdAslRes.Parameters.AddWithValue("@anno", Glob_AnnoCorrente)
                    cmdAslRes.Parameters.AddWithValue("@Cod_Patronato", Glob_CodicePatronato)
                    cmdAslRes.Parameters.AddWithValue("@Cod_Ufficio", Glob_CodiceUfficio)
                    cmdAslRes.Parameters.AddWithValue("@Num_Pratica", Glob_NumeroDomanda)
                    Dim rsAslRes As OleDbDataReader = cmdAslRes.ExecuteReader
                    If rsAslRes.Read = True AndAlso rsAslRes.HasRows = True Then
                        If Not IsDBNull(rsAslRes("CodAslRes")) Then
                            vAsl = rsAslRes("CodAslRes").ToString
                        End If
                    End If
                    rsAslRes.Close()
                Catch ex As Exception

                End Try
            End If
        Else
            rsAsl.Close()
        End If

        ' On a match, both the normal and the Riv checkboxes are unchecked and disabled; otherwise
        ' they keep their current state and are not re-enabled.
        If vAsl = Glob_CodiceAslRomaA Then
            chkCieco.Enabled = False
            chkCieco.Checked = False
            chkSordo.Enabled = False
            chkSordo.Checked = False
            chkCiecoRiv.Checked = False
            chkSordoRiv.Checked = False
            chkCiecoRiv.Enabled = False
            chkSordoRiv.Enabled = False
        End If

    End Sub

End Class
