''' <summary>
''' Opens FrmQuadroA or FrmQuadroB and minimizes this form, or on cancel unchecks Chk_Surroghe,
''' rdbSi and rdbNo on FrmAccertamento before closing.
''' </summary>
Public Class Frm_Surroghe

    Private Sub Btn_SurrogheQuadroA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SurrogheQuadroA.Click
        Call FrmQuadroA.Show()
        ' The value 1 is FormWindowState.Minimized, so this form stays open behind the opened
        ' form.
        Me.WindowState = 1
    End Sub

    Private Sub BtnSurrogheQuadroB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSurrogheQuadroB.Click
        Call FrmQuadroB.Show()
        Me.WindowState = 1
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' The value 0 converts to False, so all three controls end up unchecked.
        FrmAccertamento.Chk_Surroghe.Checked = 0
        FrmAccertamento.rdbSi.Checked = 0
        FrmAccertamento.rdbNo.Checked = 0
        Me.Close()
    End Sub
End Class
