' Lets the user pick a patronato code and an office code, optionally registers a new office in
' dati_patronato, then hands both codes to the main acquisition form and to the globals. Load
' fills the two combos while the inibisci flag blocks their selection handlers, so binding does
' not push values into the text boxes. PrimoInserimento must be set before the form loads, because
' InitForm and Load both read it to decide colours, enabling and whether the office combo is
' shown. Saving inserts a row only when no existing office is selected.
Imports System.Data.OleDb
Imports System.ComponentModel
Public Class FrmPatronato
    Public PrimoInserimento As Boolean = False
    ''' <summary>
    ''' While True, both SelectedIndexChanged handlers return at once; assigning a DataSource fires
    ''' SelectedIndexChanged, which would otherwise copy the first bound row into the text boxes.
    ''' </summary>
    Dim inibisci As Boolean = False
    Private Sub FrmPatronato_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitForm()
        inibisci = True
        'riempio combo patronato
        Dim Dtpatr As New OleDbDataAdapter("select * from cod_patronato order by descrizione", Cn_Decod)
        Dim Dtsped As New DataTable
        Dtpatr.Fill(Dtsped)
        cbopatronato.DataSource = Dtsped
        cbopatronato.ValueMember = "Codice"
        cbopatronato.DisplayMember = "Descrizione"
        Dtpatr.Dispose()
        ' Clearing the selection leaves both combos blank until the user or the lookup below
        ' chooses a row.
        cbopatronato.SelectedIndex = -1

        'riempio combo ufficio
        Dim Dtuff As New OleDbDataAdapter("select * from dati_patronato ", Cn_Domande)
        Dim Dtuff1 As New DataTable
        Dtuff.Fill(Dtuff1)
        cboUfficio.DataSource = Dtuff1
        cboUfficio.ValueMember = "cod_ufficio"
        cboUfficio.DisplayMember = "cod_ufficio"
        Dtuff.Dispose()
        cboUfficio.SelectedIndex = -1

        inibisci = False

        If PrimoInserimento = False Then
            Dim Cercautente As New OleDbCommand("select distinct(cod_patronato) from dati_patronato ", Cn_Domande)
            Dim Trova As OleDbDataReader = Cercautente.ExecuteReader
            ' Only the first row returned is used; if the table holds several distinct patronato
            ' codes, the others are ignored.
            If Trova.Read AndAlso Trova.HasRows Then 'c'è già un patronato
                cbopatronato.SelectedValue = Trova.Item("cod_patronato")
                txtcodpatr.Text = Trova.Item("cod_patronato")
                cboUfficio.Visible = True
            End If
            Trova.Close()
            ' The office combo is shown whenever this is not a first insert, even if the lookup
            ' found no rows.
            cboUfficio.Visible = True
        Else
            cboUfficio.Visible = False
        End If


    End Sub

    Public Sub InitForm()
        txtcodpatr.BackColor = Disabilitato
        txtcodpatr.Enabled = False

        If PrimoInserimento = True Then
            cbopatronato.Enabled = True
            cbopatronato.BackColor = Obbligatorio
            txtufficio.BackColor = Obbligatorio
        Else
            cbopatronato.Enabled = False
            cbopatronato.BackColor = Disabilitato
            txtcodpatr.BackColor = Disabilitato
            txtufficio.BackColor = Obbligatorio
            cboUfficio.BackColor = Obbligatorio
        End If
    End Sub

    Private Sub txtannulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtannulla.Click
        Close()
    End Sub

    Private Sub txtsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsalva.Click

        ' An index of -1 means the office was typed rather than chosen, so it is treated as new;
        ' picking an existing office skips the check and the insert.
        If cboUfficio.SelectedIndex = -1 Then
            'controllo che non sia gia' presente
            Dim cercaufficio As New OleDbCommand("select count(*) from dati_patronato " _
                                                 & "where ucase(cod_ufficio) = @cod_ufficio", Cn_Domande)
            cercaufficio.Parameters.Add("@cod_ufficio", txtufficio.Text.Trim.ToUpper)
            Dim letto As OleDbDataReader = cercaufficio.ExecuteReader

            ' The check is case-insensitive on both sides: a typed " ab1 " becomes "AB1" and
            ' matches a stored "ab1", so the insert is refused.
            If letto.Read AndAlso letto.Item(0) > 0 Then
                letto.Close()
                MsgBox("Il Codice Ufficio già presente. Impossibile effettuare l'inserimento.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            letto.Close()
            Dim inserisci As New OleDbCommand
            Try
                inserisci.CommandText = "insert into dati_patronato (cod_patronato, cod_ufficio, nome_patrass, data_acquisizione) values (@cod_patronato, @cod_ufficio, @nome_patrass, @data_acquisizione)"
                inserisci.Connection = Cn_Domande
                inserisci.Parameters.Add("@cod_patronato", txtcodpatr.Text.Trim.ToUpper)
                inserisci.Parameters.Add("@cod_ufficio", txtufficio.Text.Trim.ToUpper)
                inserisci.Parameters.Add("@nome_patrass", cbopatronato.Text.Trim.ToUpper)
                ' The acquisition date is stored as text in the current culture's date format.
                inserisci.Parameters.Add("@data_acquisizione", Date.Now.ToString)
                inserisci.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Errore Imprevisto: " & ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If

        'sposto tutto nella maschera principale
        FrmAcquisizioneMain.txtPatronato.Text = txtcodpatr.Text
        FrmAcquisizioneMain.txtUfficio.Text = txtufficio.Text
        ' These values are handed off whether or not a row was inserted.
        Glob_CodicePatronato = txtcodpatr.Text
        Glob_CodiceUfficio = txtufficio.Text
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub cboUfficio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUfficio.SelectedIndexChanged
        If inibisci = True Then Exit Sub
        ' Text is enough here because the combo's value and display both come from cod_ufficio.
        txtufficio.Text = cboUfficio.Text
    End Sub

    Private Sub cbopatronato_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbopatronato.SelectedIndexChanged
        If inibisci = True Then Exit Sub
        ' SelectedValue is the Codice column, while cbopatronato.Text, the description, is what
        ' gets saved as nome_patrass.
        txtcodpatr.Text = cbopatronato.SelectedValue
    End Sub

    Private Sub txtufficio_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtufficio.Validating
        ' Setting Cancel keeps focus in the field until CheckStringa accepts the trimmed text.
        If CheckStringa(txtufficio.Text.Trim, True) = False Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub txtcodpatr_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcodpatr.Validating
        If CheckStringa(txtcodpatr.Text.Trim, True) = False Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If
    End Sub
End Class
