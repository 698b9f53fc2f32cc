<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgImportaDol3d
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgImportaDol3d))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.c_imp3 = New System.Windows.Forms.RadioButton()
        Me.c_dwm_idgu = New System.Windows.Forms.TextBox()
        Me.c_imp2 = New System.Windows.Forms.RadioButton()
        Me.c_dwm_idmg = New System.Windows.Forms.TextBox()
        Me.c_imp1 = New System.Windows.Forms.RadioButton()
        Me.c_dwt_idtr = New System.Windows.Forms.TextBox()
        Me.c_imp0 = New System.Windows.Forms.RadioButton()
        Me.c_dwn_nnod = New System.Windows.Forms.TextBox()
        Me.c_annulla = New System.Windows.Forms.Button()
        Me.c_ok = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.c_imp3)
        Me.GroupBox2.Controls.Add(Me.c_dwm_idgu)
        Me.GroupBox2.Controls.Add(Me.c_imp2)
        Me.GroupBox2.Controls.Add(Me.c_dwm_idmg)
        Me.GroupBox2.Controls.Add(Me.c_imp1)
        Me.GroupBox2.Controls.Add(Me.c_dwt_idtr)
        Me.GroupBox2.Controls.Add(Me.c_imp0)
        Me.GroupBox2.Controls.Add(Me.c_dwn_nnod)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(343, 239)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Identificazione degli elementi del DolmenWin"
        '
        'c_imp3
        '
        Me.c_imp3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_imp3.Location = New System.Drawing.Point(6, 178)
        Me.c_imp3.Name = "c_imp3"
        Me.c_imp3.Size = New System.Drawing.Size(233, 47)
        Me.c_imp3.TabIndex = 8
        Me.c_imp3.TabStop = True
        Me.c_imp3.Text = "Importa GUSCI." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ID dei gusci da cui trarre sollecitazioni e dati geometr" & _
    "ici."
        Me.c_imp3.UseVisualStyleBackColor = True
        '
        'c_dwm_idgu
        '
        Me.c_dwm_idgu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dwm_idgu.Location = New System.Drawing.Point(245, 192)
        Me.c_dwm_idgu.Name = "c_dwm_idgu"
        Me.c_dwm_idgu.Size = New System.Drawing.Size(92, 20)
        Me.c_dwm_idgu.TabIndex = 9
        '
        'c_imp2
        '
        Me.c_imp2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_imp2.Location = New System.Drawing.Point(6, 125)
        Me.c_imp2.Name = "c_imp2"
        Me.c_imp2.Size = New System.Drawing.Size(233, 47)
        Me.c_imp2.TabIndex = 4
        Me.c_imp2.TabStop = True
        Me.c_imp2.Text = "Importa MACROGUSCIO." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ID del macroguscio da cui trarre sollecitazioni e dati geo" & _
    "metrici."
        Me.c_imp2.UseVisualStyleBackColor = True
        '
        'c_dwm_idmg
        '
        Me.c_dwm_idmg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dwm_idmg.Location = New System.Drawing.Point(245, 139)
        Me.c_dwm_idmg.Name = "c_dwm_idmg"
        Me.c_dwm_idmg.Size = New System.Drawing.Size(92, 20)
        Me.c_dwm_idmg.TabIndex = 5
        '
        'c_imp1
        '
        Me.c_imp1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_imp1.Location = New System.Drawing.Point(6, 72)
        Me.c_imp1.Name = "c_imp1"
        Me.c_imp1.Size = New System.Drawing.Size(233, 47)
        Me.c_imp1.TabIndex = 2
        Me.c_imp1.TabStop = True
        Me.c_imp1.Text = "Importa TRAVATA DI FONDAZIONE." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ID della travata da cui trarre sollecitaz" & _
    "ioni e dati geometrici."
        Me.c_imp1.UseVisualStyleBackColor = True
        '
        'c_dwt_idtr
        '
        Me.c_dwt_idtr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dwt_idtr.Location = New System.Drawing.Point(245, 86)
        Me.c_dwt_idtr.Name = "c_dwt_idtr"
        Me.c_dwt_idtr.Size = New System.Drawing.Size(92, 20)
        Me.c_dwt_idtr.TabIndex = 3
        '
        'c_imp0
        '
        Me.c_imp0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_imp0.Location = New System.Drawing.Point(6, 19)
        Me.c_imp0.Name = "c_imp0"
        Me.c_imp0.Size = New System.Drawing.Size(233, 47)
        Me.c_imp0.TabIndex = 0
        Me.c_imp0.TabStop = True
        Me.c_imp0.Text = "Importa NODO VINCOLATO." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nome del nodo da cui trarre sollecitazioni e d" & _
    "ati geometrici."
        Me.c_imp0.UseVisualStyleBackColor = True
        '
        'c_dwn_nnod
        '
        Me.c_dwn_nnod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dwn_nnod.Location = New System.Drawing.Point(245, 33)
        Me.c_dwn_nnod.Name = "c_dwn_nnod"
        Me.c_dwn_nnod.Size = New System.Drawing.Size(92, 20)
        Me.c_dwn_nnod.TabIndex = 1
        '
        'c_annulla
        '
        Me.c_annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_annulla.Image = CType(resources.GetObject("c_annulla.Image"), System.Drawing.Image)
        Me.c_annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_annulla.Location = New System.Drawing.Point(282, 257)
        Me.c_annulla.Name = "c_annulla"
        Me.c_annulla.Size = New System.Drawing.Size(75, 23)
        Me.c_annulla.TabIndex = 1
        Me.c_annulla.Text = "    Annulla"
        Me.c_annulla.UseVisualStyleBackColor = True
        '
        'c_ok
        '
        Me.c_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ok.Image = CType(resources.GetObject("c_ok.Image"), System.Drawing.Image)
        Me.c_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_ok.Location = New System.Drawing.Point(201, 257)
        Me.c_ok.Name = "c_ok"
        Me.c_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_ok.TabIndex = 0
        Me.c_ok.Text = "OK"
        Me.c_ok.UseVisualStyleBackColor = True
        '
        'DlgImportaDol3d
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 290)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.c_annulla)
        Me.Controls.Add(Me.c_ok)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DlgImportaDol3d"
        Me.ShowInTaskbar = False
        Me.Text = "Importazione da DolmenWin"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents c_dwn_nnod As System.Windows.Forms.TextBox
    Friend WithEvents c_annulla As System.Windows.Forms.Button
    Friend WithEvents c_ok As System.Windows.Forms.Button
    Friend WithEvents c_imp0 As System.Windows.Forms.RadioButton
    Friend WithEvents c_imp1 As System.Windows.Forms.RadioButton
    Friend WithEvents c_dwt_idtr As System.Windows.Forms.TextBox
    Friend WithEvents c_imp2 As System.Windows.Forms.RadioButton
    Friend WithEvents c_dwm_idmg As System.Windows.Forms.TextBox
    Friend WithEvents c_imp3 As System.Windows.Forms.RadioButton
    Friend WithEvents c_dwm_idgu As System.Windows.Forms.TextBox
End Class
