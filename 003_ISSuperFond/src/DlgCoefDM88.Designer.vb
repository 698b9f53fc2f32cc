<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgCoefDM88
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mai nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgCoefDM88))
        Me.c_annulla = New System.Windows.Forms.Button
        Me.c_ok = New System.Windows.Forms.Button
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.c_dm88_qlim = New System.Windows.Forms.TextBox
        Me.c_dm88_cht = New System.Windows.Forms.TextBox
        Me.c_dm88_kh = New System.Windows.Forms.TextBox
        Me.c_dm88_zn = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_annulla
        '
        Me.c_annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_annulla.Image = CType(resources.GetObject("c_annulla.Image"), System.Drawing.Image)
        Me.c_annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_annulla.Location = New System.Drawing.Point(244, 160)
        Me.c_annulla.Name = "c_annulla"
        Me.c_annulla.Size = New System.Drawing.Size(75, 23)
        Me.c_annulla.TabIndex = 8
        Me.c_annulla.Text = "    Annulla"
        Me.c_annulla.UseVisualStyleBackColor = True
        '
        'c_ok
        '
        Me.c_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ok.Image = CType(resources.GetObject("c_ok.Image"), System.Drawing.Image)
        Me.c_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_ok.Location = New System.Drawing.Point(163, 160)
        Me.c_ok.Name = "c_ok"
        Me.c_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_ok.TabIndex = 7
        Me.c_ok.Text = "OK"
        Me.c_ok.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 49)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(118, 13)
        Me.Label38.TabIndex = 14
        Me.Label38.Text = "Coefficiente Sismico Kh"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(140, 13)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Coefficiente per Carico limite"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(11, 42)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(136, 13)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Coefficiente per Slittamento"
        '
        'c_dm88_qlim
        '
        Me.c_dm88_qlim.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_qlim.Location = New System.Drawing.Point(219, 12)
        Me.c_dm88_qlim.Name = "c_dm88_qlim"
        Me.c_dm88_qlim.ReadOnly = True
        Me.c_dm88_qlim.Size = New System.Drawing.Size(100, 20)
        Me.c_dm88_qlim.TabIndex = 16
        '
        'c_dm88_cht
        '
        Me.c_dm88_cht.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_cht.Location = New System.Drawing.Point(219, 39)
        Me.c_dm88_cht.Name = "c_dm88_cht"
        Me.c_dm88_cht.ReadOnly = True
        Me.c_dm88_cht.Size = New System.Drawing.Size(100, 20)
        Me.c_dm88_cht.TabIndex = 17
        '
        'c_dm88_kh
        '
        Me.c_dm88_kh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_kh.Location = New System.Drawing.Point(207, 46)
        Me.c_dm88_kh.Name = "c_dm88_kh"
        Me.c_dm88_kh.ReadOnly = True
        Me.c_dm88_kh.Size = New System.Drawing.Size(92, 20)
        Me.c_dm88_kh.TabIndex = 18
        '
        'c_dm88_zn
        '
        Me.c_dm88_zn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_zn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_dm88_zn.FormattingEnabled = True
        Me.c_dm88_zn.Location = New System.Drawing.Point(6, 19)
        Me.c_dm88_zn.Name = "c_dm88_zn"
        Me.c_dm88_zn.Size = New System.Drawing.Size(293, 21)
        Me.c_dm88_zn.TabIndex = 19
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.c_dm88_zn)
        Me.GroupBox1.Controls.Add(Me.c_dm88_kh)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 65)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(307, 84)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Azione sismica"
        '
        'DlgCoefDM88
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 195)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.c_dm88_cht)
        Me.Controls.Add(Me.c_dm88_qlim)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.c_annulla)
        Me.Controls.Add(Me.c_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DlgCoefDM88"
        Me.ShowInTaskbar = False
        Me.Text = "Coefficienti per DM 88"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_annulla As System.Windows.Forms.Button
    Friend WithEvents c_ok As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents c_dm88_qlim As System.Windows.Forms.TextBox
    Friend WithEvents c_dm88_cht As System.Windows.Forms.TextBox
    Friend WithEvents c_dm88_kh As System.Windows.Forms.TextBox
    Friend WithEvents c_dm88_zn As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
