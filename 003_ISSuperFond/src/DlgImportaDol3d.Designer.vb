<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgImportaDol3d
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgImportaDol3d))
        Me.c_annulla = New System.Windows.Forms.Button()
        Me.c_ok = New System.Windows.Forms.Button()
        Me.c_tr_ind = New System.Windows.Forms.TextBox()
        Me.c_tr_perind = New System.Windows.Forms.RadioButton()
        Me.c_tr_pernome = New System.Windows.Forms.RadioButton()
        Me.c_tr_nome = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.c_cas_str = New System.Windows.Forms.RadioButton()
        Me.c_cas_geo = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.c_tef_imp = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_annulla
        '
        Me.c_annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_annulla.Image = CType(resources.GetObject("c_annulla.Image"), System.Drawing.Image)
        Me.c_annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_annulla.Location = New System.Drawing.Point(188, 221)
        Me.c_annulla.Name = "c_annulla"
        Me.c_annulla.Size = New System.Drawing.Size(75, 23)
        Me.c_annulla.TabIndex = 10
        Me.c_annulla.Text = "    Annulla"
        Me.c_annulla.UseVisualStyleBackColor = True
        '
        'c_ok
        '
        Me.c_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ok.Image = CType(resources.GetObject("c_ok.Image"), System.Drawing.Image)
        Me.c_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_ok.Location = New System.Drawing.Point(107, 221)
        Me.c_ok.Name = "c_ok"
        Me.c_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_ok.TabIndex = 9
        Me.c_ok.Text = "OK"
        Me.c_ok.UseVisualStyleBackColor = True
        '
        'c_tr_ind
        '
        Me.c_tr_ind.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tr_ind.Location = New System.Drawing.Point(129, 57)
        Me.c_tr_ind.Name = "c_tr_ind"
        Me.c_tr_ind.Size = New System.Drawing.Size(116, 20)
        Me.c_tr_ind.TabIndex = 12
        '
        'c_tr_perind
        '
        Me.c_tr_perind.AutoSize = True
        Me.c_tr_perind.Location = New System.Drawing.Point(6, 58)
        Me.c_tr_perind.Name = "c_tr_perind"
        Me.c_tr_perind.Size = New System.Drawing.Size(115, 17)
        Me.c_tr_perind.TabIndex = 13
        Me.c_tr_perind.Text = "Indice della travata"
        Me.c_tr_perind.UseVisualStyleBackColor = True
        '
        'c_tr_pernome
        '
        Me.c_tr_pernome.AutoSize = True
        Me.c_tr_pernome.Location = New System.Drawing.Point(6, 32)
        Me.c_tr_pernome.Name = "c_tr_pernome"
        Me.c_tr_pernome.Size = New System.Drawing.Size(114, 17)
        Me.c_tr_pernome.TabIndex = 15
        Me.c_tr_pernome.Text = "Nome della travata"
        Me.c_tr_pernome.UseVisualStyleBackColor = True
        '
        'c_tr_nome
        '
        Me.c_tr_nome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tr_nome.Location = New System.Drawing.Point(129, 31)
        Me.c_tr_nome.Name = "c_tr_nome"
        Me.c_tr_nome.Size = New System.Drawing.Size(116, 20)
        Me.c_tr_nome.TabIndex = 14
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.c_cas_str)
        Me.GroupBox1.Controls.Add(Me.c_cas_geo)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(251, 79)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Caso di carico da cui trarre le sollecitazioni"
        '
        'c_cas_str
        '
        Me.c_cas_str.AutoSize = True
        Me.c_cas_str.Location = New System.Drawing.Point(6, 24)
        Me.c_cas_str.Name = "c_cas_str"
        Me.c_cas_str.Size = New System.Drawing.Size(173, 17)
        Me.c_cas_str.TabIndex = 17
        Me.c_cas_str.Text = "Stato Limite Ultimo (SLU - STR)"
        Me.c_cas_str.UseVisualStyleBackColor = True
        '
        'c_cas_geo
        '
        Me.c_cas_geo.AutoSize = True
        Me.c_cas_geo.Location = New System.Drawing.Point(6, 52)
        Me.c_cas_geo.Name = "c_cas_geo"
        Me.c_cas_geo.Size = New System.Drawing.Size(174, 17)
        Me.c_cas_geo.TabIndex = 16
        Me.c_cas_geo.Text = "Stato Limite Ultimo (SLU - GEO)"
        Me.c_cas_geo.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.c_tr_pernome)
        Me.GroupBox2.Controls.Add(Me.c_tr_perind)
        Me.GroupBox2.Controls.Add(Me.c_tr_nome)
        Me.GroupBox2.Controls.Add(Me.c_tr_ind)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 97)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(251, 93)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Identificazione della travata del PrineraWin"
        '
        'c_tef_imp
        '
        Me.c_tef_imp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_tef_imp.AutoSize = True
        Me.c_tef_imp.Checked = True
        Me.c_tef_imp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_tef_imp.Location = New System.Drawing.Point(18, 196)
        Me.c_tef_imp.Name = "c_tef_imp"
        Me.c_tef_imp.Size = New System.Drawing.Size(223, 17)
        Me.c_tef_imp.TabIndex = 17
        Me.c_tef_imp.Text = "Importa stratigrafia predefinita da catalogo"
        Me.c_tef_imp.UseVisualStyleBackColor = True
        '
        'DlgImportaDol3d
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(275, 256)
        Me.Controls.Add(Me.c_tef_imp)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.c_annulla)
        Me.Controls.Add(Me.c_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DlgImportaDol3d"
        Me.ShowInTaskbar = False
        Me.Text = "Importazione da PrineraWin"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_annulla As System.Windows.Forms.Button
    Friend WithEvents c_ok As System.Windows.Forms.Button
    Friend WithEvents c_tr_ind As System.Windows.Forms.TextBox
    Friend WithEvents c_tr_perind As System.Windows.Forms.RadioButton
    Friend WithEvents c_tr_pernome As System.Windows.Forms.RadioButton
    Friend WithEvents c_tr_nome As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents c_cas_str As System.Windows.Forms.RadioButton
    Friend WithEvents c_cas_geo As System.Windows.Forms.RadioButton
    Friend WithEvents c_tef_imp As System.Windows.Forms.CheckBox
End Class
