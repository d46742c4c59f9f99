''' <summary>
''' Both button click handlers here do the same thing: each closes the form immediately.
''' </summary>
Public Class FrmAgenda

    ''' <summary>
    ''' Closing is the handler's only action; the form writes no data here.
    ''' </summary>
    Private Sub txtsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsalva.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
