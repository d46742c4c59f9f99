' Designer-managed part of the FrmAnagrafica form: the constructor builds the controls through
' InitializeComponent, and Dispose releases the shared components container before the base form.
' The WithEvents fields expose the buttons, text boxes, masked box, check box, tooltip and labels
' so that event handlers can bind to them. Flags and a string declared after the designer region
' hold form state with fixed starting values.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmAnagrafica
    Inherits System.Windows.Forms.Form
#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    'Form esegue l'override del metodo dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, when disposing is True; the check
        ' skips them when the container was never created.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed in both cases, after the components.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btn_tsbNext As System.Windows.Forms.Button
    Friend WithEvents btn_tsbElimina As System.Windows.Forms.Button
    Friend WithEvents btn_tsbPrev As System.Windows.Forms.Button
    Friend WithEvents tltAggiungi As System.Windows.Forms.ToolTip
    Friend WithEvents chkConsenso As System.Windows.Forms.CheckBox
    Friend WithEvents txtNominativo1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNominativo2 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents mskDatRicRinnovo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' These two public flags start False and can be read or set from outside the form.
    ''' </summary>
    Public OkNextInd As Boolean = False
    Public OkNextSog As Boolean = False
    Private Inibisci As Boolean = False
    ''' <summary>
    ''' This flag starts True, unlike the other flags.
    ''' </summary>
    Private FlagInserimento As Boolean = True
    Private TipoSoggetto_Ori As String = ""

End Class
