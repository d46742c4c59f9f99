Imports AMS.DBFramework
Imports System.Exception

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAccertamento
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rdbSi As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Both flags start False on every new instance of the form.
    ''' </summary>
    Dim inibisci As Boolean = False
    Dim CollocMir As Boolean = False

    ''' <summary>
    ''' Every control field below is Nothing until InitializeComponent returns. Any setup that reads
    ''' or changes a control must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no container-owned component was added, so this check
        ' avoids a NullReferenceException. Managed components are released only when disposing is
        ' True, because during finalization they may already be finalized.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call sits last and outside the If, so the window handle and child controls are
        ' released on both the Dispose path and the finalizer path.
        MyBase.Dispose(disposing)
    End Sub

End Class
