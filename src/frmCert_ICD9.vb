' Provides a dialog for picking a disease code and writing it into a text box on
' FrmCert_Certificato. The user either drills down three cascading combo boxes (branch, then
' section, then disease) or searches code descriptions by text. flgCodicePatologiaPsichiatrica
' must be set before the form loads: it makes the cascade read the ICD9 tables or the
' Tipo_PatologiaPsichiatrica table. NumeroCodice picks the target box. The text search always
' queries icd9_codici, whatever the flag.
Imports System.Data.OleDb

Public Class FrmCert_ICD9

    ''' <summary>
    ''' Target text box on FrmCert_Certificato: 1 to 5 map to txtICD9_1..5 and 6 to
    ''' txtCodicePatologiaPsichiatrica. Any other value, including the default 0, makes saving write
    ''' nothing.
    ''' </summary>
    Public NumeroCodice As Integer = 0
    ''' <summary>
    ''' Read at load and in every handler, so changing it after the form is shown mixes data from
    ''' the two table sets.
    ''' </summary>
    Public flgCodicePatologiaPsichiatrica As Boolean

    ''' <summary>
    ''' While True, the SelectedIndexChanged handlers skip the cascade, so rebinding a list does not
    ''' reload the list below it.
    ''' </summary>
    Dim Inibisci As Boolean


    ''' <summary>
    ''' Binds only the top-level branch list. Sections and diseases are filled later by the
    ''' selection handlers.
    ''' </summary>
    Private Sub FrmCert_ICD9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Inibisci = True

        If flgCodicePatologiaPsichiatrica = False Then
            rdbDescr.Checked = True
            gbxDescrittiva.Enabled = True

            rdbProgr.Checked = True
            gbxProgressiva.Enabled = True

            txtRicerca.Text = ""

            'carica i rami
            Dim Da As Object = New OleDbDataAdapter("select * from icd9_rami order by descrizione", gLOBALI.Cn_Decod)
            Dim Dt As New DataTable
            Da.Fill(Dt)
            ' Assigning DataSource raises SelectedIndexChanged on cboRamo. Inibisci is True here,
            ' so that event does not load sections.
            cboRamo.DataSource = Dt
            cboRamo.ValueMember = "idramo"
            cboRamo.DisplayMember = "descrizione"
            Da.Dispose()
            ' Starts with no branch selected, so the section list stays empty until the user picks
            ' one.
            cboRamo.SelectedIndex = -1

        End If


        If flgCodicePatologiaPsichiatrica = True Then
            rdbDescr.Checked = True
            gbxDescrittiva.Enabled = True

            rdbProgr.Checked = True
            gbxProgressiva.Enabled = True

            txtRicerca.Text = ""

            ' In psychiatric mode the distinct Categoria values act as branches. Their key column
            ' differs from icd9_rami, so ValueMember changes with it.
            Dim Da As Object = New OleDbDataAdapter("select distinct Categoria,DescrizioneCategoria from Tipo_PatologiaPsichiatrica order by DescrizioneCategoria", gLOBALI.Cn_Decod)
            Dim Dt As New DataTable
            Da.Fill(Dt)
            cboRamo.DataSource = Dt
            cboRamo.ValueMember = "Categoria"
            cboRamo.DisplayMember = "DescrizioneCategoria"
            Da.Dispose()
            cboRamo.SelectedIndex = -1

        End If

        ' Cleared only after both bindings, so later user picks drive the cascade.
        Inibisci = False

    End Sub

    ''' <summary>
    ''' Psychiatric counterpart of caricaSezioni, called by cboRamo's handler with the chosen
    ''' Categoria. An empty IdRamo lists every distinct section.
    ''' </summary>
    Public Sub caricaSezioniPat(Optional ByVal IdRamo As String = "")

        Me.Cursor = Cursors.WaitCursor
        Inibisci = True

        Dim Da1 As Object = Nothing
        'carica le sezioni
        Select Case IdRamo
            Case "" : Da1 = New OleDbDataAdapter("select distinct Sezione,DescrizioneSezione from Tipo_PatologiaPsichiatrica order by DescrizioneSezione", gLOBALI.Cn_Decod)
            ' IdRamo is placed into the SQL text unquoted, so it must be a value the database
            ' accepts as a bare literal for Categoria.
            Case Is <> "" : Da1 = New OleDbDataAdapter("select distinct Sezione,DescrizioneSezione from Tipo_PatologiaPsichiatrica where Categoria = " & IdRamo & " order by DescrizioneSezione", gLOBALI.Cn_Decod)
        End Select

        Dim Dt1 As New DataTable
        Da1.Fill(Dt1)
        cboSezione.DataSource = Dt1
        cboSezione.ValueMember = "Sezione"
        cboSezione.DisplayMember = "DescrizioneSezione"
        Da1.Dispose()
        cboSezione.SelectedIndex = -1

        Inibisci = False
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Fills the disease list for a psychiatric section. It does not touch Inibisci, because no
    ''' handler on cboPatologia is shown to cascade further.
    ''' </summary>
    Public Sub caricaPatologiePat(Optional ByVal IdSezione As String = "")

        Me.Cursor = Cursors.WaitCursor
        Dim Da1 As Object = Nothing
        Select Case IdSezione
            Case "" : Da1 = New OleDbDataAdapter("select distinct CodicePatologia,DescrizionePatologia from Tipo_PatologiaPsichiatrica order by DescrizionePatologia", gLOBALI.Cn_Decod)
            Case Is <> "" : Da1 = New OleDbDataAdapter("select distinct CodicePatologia,DescrizionePatologia from Tipo_PatologiaPsichiatrica where Sezione = " & IdSezione & " order by DescrizionePatologia", gLOBALI.Cn_Decod)
        End Select

        Dim Dt1 As New DataTable
        Da1.Fill(Dt1)
        cboPatologia.DataSource = Dt1
        cboPatologia.ValueMember = "CodicePatologia"
        cboPatologia.DisplayMember = "DescrizionePatologia"
        Da1.Dispose()
        cboPatologia.SelectedIndex = -1

        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Rebinds the branch list with the same query that Load uses in ICD9 mode. It leaves the
    ''' current selection as the binding sets it.
    ''' </summary>
    Public Sub caricaRami(Optional ByVal IdRamo As String = "")
        Inibisci = True
        Dim Da1 As Object = Nothing
        Select Case IdRamo
            Case "" : Da1 = New OleDbDataAdapter("select * from icd9_rami order by descrizione", gLOBALI.Cn_Decod)
            Case Is <> "" : Da1 = New OleDbDataAdapter("select * from icd9_rami order by descrizione", gLOBALI.Cn_Decod)
        End Select
        Dim Dt1 As New DataTable
        Da1.Fill(Dt1)
        cboRamo.DataSource = Dt1
        cboRamo.ValueMember = "idramo"
        cboRamo.DisplayMember = "descrizione"
        Da1.Dispose()
        Inibisci = False
    End Sub

    ''' <summary>
    ''' Loads ICD9 sections for a branch id taken from cboRamo.SelectedValue. SelectedIndex -1
    ''' afterwards forces the user to choose again before diseases load.
    ''' </summary>
    Public Sub caricaSezioni(Optional ByVal IdRamo As String = "")
        Me.Cursor = Cursors.WaitCursor
        Inibisci = True
        Dim Da1 As Object = Nothing
        Select Case IdRamo
            Case "" : Da1 = New OleDbDataAdapter("select * from icd9_sezioni order by descrizione", gLOBALI.Cn_Decod)
            Case Is <> "" : Da1 = New OleDbDataAdapter("select * from icd9_sezioni where idramo = " & IdRamo & " order by descrizione", gLOBALI.Cn_Decod)
        End Select
        Dim Dt1 As New DataTable
        Da1.Fill(Dt1)
        cboSezione.DataSource = Dt1
        cboSezione.ValueMember = "idSezione"
        cboSezione.DisplayMember = "descrizione"
        Da1.Dispose()
        cboSezione.SelectedIndex = -1
        Inibisci = False
        Me.Cursor = Cursors.Arrow
    End Sub

    Public Sub caricaPatologie(Optional ByVal IdSezione As String = "")

        Me.Cursor = Cursors.WaitCursor
        Dim Da1 As Object = Nothing
        Select Case IdSezione
            Case ""
                ' Without a section the list includes every code, disabled ones too. Only the
                ' filtered query below excludes them.
                Da1 = New OleDbDataAdapter("select * from ICD9_Codici order by descrizione", gLOBALI.Cn_Decod)
            Case Is <> ""
                Da1 = New OleDbDataAdapter("select * from ICD9_Codici where idSezione = ? AND Disabilitato = '0' order by descrizione", gLOBALI.Cn_Decod)
                ' OLE DB binds "?" placeholders by position, so the parameter name is irrelevant.
                ' Only the order of AddWithValue calls must match the placeholders.
                Da1.SelectCommand.Parameters.AddWithValue("?", IdSezione)
        End Select

        Dim Dt1 As New DataTable
        Da1.Fill(Dt1)
        cboPatologia.DataSource = Dt1
        cboPatologia.ValueMember = "idCodice"
        cboPatologia.DisplayMember = "descrizione"
        Da1.Dispose()
        cboPatologia.SelectedIndex = -1

        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' In both table modes a section and a disease must be chosen in the branch lists before
    ''' saving in branch mode; the ICD9 description search takes the code found there instead.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click

        'idCodice
        Dim idCodice As String = ""

        ' In ICD9 mode the cascade selections are checked only when the branch mode is checked. In
        ' psychiatric mode they are checked regardless.
        If flgCodicePatologiaPsichiatrica = False And rdbProgr.Checked Then
            If cboSezione.SelectedIndex < 0 Then
                MsgBox("Attenzione! Selezionare una sezione patologia.", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                If cboPatologia.SelectedIndex < 0 Then
                    MsgBox("Attenzione! Selezionare una Patologia.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        End If

        If flgCodicePatologiaPsichiatrica = True Then
            If cboSezione.SelectedIndex < 0 Then
                MsgBox("Attenzione! Selezionare una sezione patologia.", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                If cboPatologia.SelectedIndex < 0 Then
                    MsgBox("Attenzione! Selezionare una Patologia.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        End If

        ' Both radio blocks can run. If both are checked, the search value assigned below
        ' overwrites this one, so the search result wins.
        If rdbProgr.Checked = True Then
            idCodice = cboPatologia.SelectedValue.ToString
        End If

        If rdbDescr.Checked = True Then
            ' SelectedValue is Nothing until a search has been run and a row picked, because
            ' btnCerca resets the index to -1.
            If cboCercaPatologie.SelectedValue Is Nothing Then
                MsgBox("Attenzione! Selezionare una Patologia.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            idCodice = cboCercaPatologie.SelectedValue.ToString
        End If


        ' Example: NumeroCodice 3 with a chosen code "250" sets txtICD9_3.Text to "250". With 0
        ' nothing is written, yet the form still closes.
        Select Case NumeroCodice
            Case 1 : FrmCert_Certificato.txtICD9_1.Text = idCodice
            Case 2 : FrmCert_Certificato.txtICD9_2.Text = idCodice
            Case 3 : FrmCert_Certificato.txtICD9_3.Text = idCodice
            Case 4 : FrmCert_Certificato.txtICD9_4.Text = idCodice
            Case 5 : FrmCert_Certificato.txtICD9_5.Text = idCodice
            Case 6 : FrmCert_Certificato.txtCodicePatologiaPsichiatrica.Text = idCodice
        End Select

        ' Closing ends the dialog after the chosen code has been written into
        ' FrmCert_Certificato.
        Me.Close() : Me.Dispose()

    End Sub

    ''' <summary>
    ''' A branch change reloads sections from the table set chosen by the flag. Index -1, such as
    ''' after Load clears it, and rebinding under Inibisci both do nothing.
    ''' </summary>
    Private Sub cboRamo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRamo.SelectedIndexChanged

        If flgCodicePatologiaPsichiatrica = False Then
            If ((Me.cboRamo.SelectedIndex <> -1) And (Not Inibisci)) Then
                caricaSezioni(Me.cboRamo.SelectedValue.ToString)
            End If
        End If

        If flgCodicePatologiaPsichiatrica = True Then
            If ((Me.cboRamo.SelectedIndex <> -1) And (Not Inibisci)) Then
                caricaSezioniPat(Me.cboRamo.SelectedValue.ToString)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same guard as the branch handler, one level down. It fills cboPatologia from the ICD9 or
    ''' psychiatric table.
    ''' </summary>
    Private Sub cboSezione_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSezione.SelectedIndexChanged

        If flgCodicePatologiaPsichiatrica = False Then
            If ((Me.cboSezione.SelectedIndex <> -1) And (Not Inibisci)) Then
                caricaPatologie(Me.cboSezione.SelectedValue.ToString)
            End If
        End If
        If flgCodicePatologiaPsichiatrica = True Then
            If ((Me.cboSezione.SelectedIndex <> -1) And (Not Inibisci)) Then
                caricaPatologiePat(Me.cboSezione.SelectedValue.ToString)
            End If
        End If

    End Sub

    Private Sub btnCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerca.Click
        Me.Cursor = Cursors.WaitCursor

        ' The search ignores the psychiatric flag and always returns enabled ICD9 codes.
        Dim DaRic As Object = New OleDbDataAdapter("select * from icd9_codici where descrizione like ? AND Disabilitato = '0' order by descrizione", gLOBALI.Cn_Decod)
        ' The trimmed text is wrapped in "%" for a substring match. Blank text gives "%%", which
        ' lists every enabled code.
        DaRic.SelectCommand.Parameters.AddWithValue("?", "%" & txtRicerca.Text.Trim & "%")
        Dim DtRic As New DataTable
        DaRic.Fill(DtRic)
        cboCercaPatologie.DataSource = DtRic
        cboCercaPatologie.ValueMember = "idCodice"
        cboCercaPatologie.DisplayMember = "descrizione"
        DaRic.Dispose()
        cboCercaPatologie.SelectedIndex = -1

        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Closes without writing anything to FrmCert_Certificato.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Only enables or disables the cascade group. The list contents and selections are kept.
    ''' </summary>
    Private Sub rdbProgr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbProgr.CheckedChanged

        If rdbProgr.Checked = True Then
            gbxProgressiva.Enabled = True
        Else
            gbxProgressiva.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Only enables or disables the search group. btnSalva still reads cboCercaPatologie whenever
    ''' rdbDescr is checked.
    ''' </summary>
    Private Sub rdbDescr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbDescr.CheckedChanged

        If rdbDescr.Checked = True Then
            gbxDescrittiva.Enabled = True
        Else
            gbxDescrittiva.Enabled = False
        End If

    End Sub
End Class
