' Edits one text field of FrmCert_Certificato in a larger box: on load it copies the field chosen
' by Categoria into txtTesto, and on save it writes the trimmed text back and closes. Categoria
' has to be set before the form loads, and ModalitaFlusso decides whether txtTesto accepts input.
Imports System.Windows.Forms

Public Class FrmText

    ''' <summary>
    ''' Any code other than the five handled leaves txtTesto empty on load and changes nothing on
    ''' save.
    ''' </summary>
    Public Categoria As String = ""


    Private Sub FrmText_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Modes other than these two keep the design-time Enabled setting of txtTesto.
        Select Case ModalitaFlusso
            Case TipoModalitaFlusso.Variazione
                'update
                txtTesto.Enabled = True

            Case TipoModalitaFlusso.Consultazione
                'sola lettura
                txtTesto.Enabled = False
        End Select

        Select Case Categoria

            Case "ANA"
                txtTesto.Text = FrmCert_Certificato.txtAnamnesi.Text.Trim
            Case "OBI"
                txtTesto.Text = FrmCert_Certificato.txtObiettivita.Text.Trim
            Case "DIA"
                txtTesto.Text = FrmCert_Certificato.txtDiagnosi.Text.Trim
            Case "ALT"
                txtTesto.Text = FrmCert_Certificato.txtAltro.Text.Trim
            Case "TER"
                txtTesto.Text = FrmCert_Certificato.txtTerapia.Text.Trim

        End Select

    End Sub


    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click

        ' Trimming on both load and save drops leading and trailing whitespace from the
        ' certificate field.
        Select Case Categoria
            Case "ANA"
                FrmCert_Certificato.txtAnamnesi.Text = txtTesto.Text.Trim
            Case "OBI"
                FrmCert_Certificato.txtObiettivita.Text = txtTesto.Text.Trim
            Case "DIA"
                FrmCert_Certificato.txtDiagnosi.Text = txtTesto.Text.Trim
            Case "ALT"
                FrmCert_Certificato.txtAltro.Text = txtTesto.Text.Trim
            Case "TER"
                FrmCert_Certificato.txtTerapia.Text = txtTesto.Text.Trim
        End Select
        Me.Close() : Me.Dispose()
    End Sub
End Class
