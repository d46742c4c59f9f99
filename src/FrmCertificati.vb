' Lets the user edit five certificate numbers, and on save copies each into the matching
' FrmAccertamento text box before closing.
Imports System.Object
Imports System.Data.OleDb
Imports Databases.Connessione
Public Class FrmCertificati

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        FrmAccertamento.txtNumCer.Text = txtNumCer.Text
        FrmAccertamento.txtnumcer2.Text = txtnumcer2.Text
        FrmAccertamento.txtnumcer3.Text = txtnumcer3.Text
        FrmAccertamento.txtnumcer4.Text = txtnumcer4.Text
        FrmAccertamento.txtnumcer5.Text = txtnumcer5.Text
        Me.Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Closes without copying, so FrmAccertamento keeps its earlier certificate numbers.
        Me.Close()
    End Sub
End Class
