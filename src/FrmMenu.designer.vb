<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMenu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnNewDomanda = New System.Windows.Forms.Button
        Me.btnChkDomanda = New System.Windows.Forms.Button
        Me.btnPatronati = New System.Windows.Forms.Button
        Me.btnRiallineaDB = New System.Windows.Forms.Button
        Me.btnConfig = New System.Windows.Forms.Button
        Me.btnUscita = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.btnNewDomanda)
        Me.GroupBox2.Controls.Add(Me.btnChkDomanda)
        Me.GroupBox2.Controls.Add(Me.btnPatronati)
        Me.GroupBox2.Controls.Add(Me.btnRiallineaDB)
        Me.GroupBox2.Controls.Add(Me.btnConfig)
        Me.GroupBox2.Controls.Add(Me.btnUscita)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(455, 488)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = Global.RichiestaInvalidita.My.Resources.Resources.______AQUA_ICONS_FOLDER_DOCUMENTS
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(6, 81)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(443, 62)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Acquisizione Certificato Medico"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnNewDomanda
        '
        Me.btnNewDomanda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewDomanda.Image = Global.RichiestaInvalidita.My.Resources.Resources.______AQUA_ICONS_FOLDER_DOCUMENTS
        Me.btnNewDomanda.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNewDomanda.Location = New System.Drawing.Point(6, 14)
        Me.btnNewDomanda.Name = "btnNewDomanda"
        Me.btnNewDomanda.Size = New System.Drawing.Size(443, 62)
        Me.btnNewDomanda.TabIndex = 7
        Me.btnNewDomanda.Text = "Acquisizione Domande Invalidità Civile"
        Me.btnNewDomanda.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNewDomanda.UseVisualStyleBackColor = True
        '
        'btnChkDomanda
        '
        Me.btnChkDomanda.Image = Global.RichiestaInvalidita.My.Resources.Resources._____AQUA_ICONS_FOLDER_EXPLORER
        Me.btnChkDomanda.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChkDomanda.Location = New System.Drawing.Point(6, 149)
        Me.btnChkDomanda.Name = "btnChkDomanda"
        Me.btnChkDomanda.Size = New System.Drawing.Size(443, 62)
        Me.btnChkDomanda.TabIndex = 8
        Me.btnChkDomanda.Text = "Controllo Domande Invalidità Civile"
        Me.btnChkDomanda.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnChkDomanda.UseVisualStyleBackColor = True
        '
        'btnPatronati
        '
        Me.btnPatronati.Image = Global.RichiestaInvalidita.My.Resources.Resources._____AQUA_ICONS_FOLDER_INTERNET
        Me.btnPatronati.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPatronati.Location = New System.Drawing.Point(6, 217)
        Me.btnPatronati.Name = "btnPatronati"
        Me.btnPatronati.Size = New System.Drawing.Size(443, 62)
        Me.btnPatronati.TabIndex = 9
        Me.btnPatronati.Text = "Collegamento Sito Web Patronati"
        Me.btnPatronati.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPatronati.UseVisualStyleBackColor = True
        '
        'btnRiallineaDB
        '
        Me.btnRiallineaDB.Image = Global.RichiestaInvalidita.My.Resources.Resources.____AQUA_ICONS_FOLDER_UTILITIESAccess
        Me.btnRiallineaDB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRiallineaDB.Location = New System.Drawing.Point(6, 285)
        Me.btnRiallineaDB.Name = "btnRiallineaDB"
        Me.btnRiallineaDB.Size = New System.Drawing.Size(443, 62)
        Me.btnRiallineaDB.TabIndex = 10
        Me.btnRiallineaDB.Text = "Riallineamento DB"
        Me.btnRiallineaDB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRiallineaDB.UseVisualStyleBackColor = True
        '
        'btnConfig
        '
        Me.btnConfig.Image = Global.RichiestaInvalidita.My.Resources.Resources._____AQUA_ICONS_FOLDER_UTILITIES
        Me.btnConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConfig.Location = New System.Drawing.Point(6, 353)
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.Size = New System.Drawing.Size(443, 62)
        Me.btnConfig.TabIndex = 11
        Me.btnConfig.Text = "Impostazioni Domande Invalidità"
        Me.btnConfig.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConfig.UseVisualStyleBackColor = True
        '
        'btnUscita
        '
        Me.btnUscita.Image = Global.RichiestaInvalidita.My.Resources.Resources._____AQUA_ICONS_FOLDER_SHUTDOWNITEMS
        Me.btnUscita.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUscita.Location = New System.Drawing.Point(6, 421)
        Me.btnUscita.Name = "btnUscita"
        Me.btnUscita.Size = New System.Drawing.Size(443, 62)
        Me.btnUscita.TabIndex = 12
        Me.btnUscita.Text = "Esci"
        Me.btnUscita.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnUscita.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(455, 71)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(116, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 30)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Domande di Invalidità Civile"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.RichiestaInvalidita.My.Resources.Resources.logo
        Me.PictureBox1.Location = New System.Drawing.Point(6, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(104, 52)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'FrmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(478, 564)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.MaximizeBox = False
        Me.Name = "FrmMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Domande di invalidità civile vi@ Internet"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnNewDomanda As System.Windows.Forms.Button
    Friend WithEvents btnChkDomanda As System.Windows.Forms.Button
    Friend WithEvents btnPatronati As System.Windows.Forms.Button
    Friend WithEvents btnRiallineaDB As System.Windows.Forms.Button
    Friend WithEvents btnConfig As System.Windows.Forms.Button
    Friend WithEvents btnUscita As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
