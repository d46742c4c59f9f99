' Fills an about dialog from the assembly metadata in My.Application.Info when the form loads, and
' closes it when OK is clicked.
Imports System.Reflection

Public NotInheritable Class FrmAbout

    Private Sub FrmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Imposta il titolo della finestra di dialogo.
        Dim ApplicationTitle As String
        ' An empty Title falls back to the assembly name, with GetFileNameWithoutExtension
        ' dropping any extension, so 'Tool.exe' would give 'Tool'.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("Informazioni su {0}", ApplicationTitle)
        ' Inizializza il testo visualizzato all'interno della finestra.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Versione {0}", My.Application.Info.Version.ToString) + " del 10/02/2016"
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
