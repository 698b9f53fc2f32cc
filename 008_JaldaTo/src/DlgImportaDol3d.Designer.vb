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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgImportaDol3d))
        Me.c_imps = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.c_imp0 = New System.Windows.Forms.RadioButton()
        Me.c_dwn_nnod = New System.Windows.Forms.TextBox()
        Me.c_annulla = New System.Windows.Forms.Button()
        Me.c_ok = New System.Windows.Forms.Button()
        Me.c_imst = New System.Windows.Forms.CheckBox()
        Me.c_prmc = New System.Windows.Forms.CheckBox()
        Me.c_clpmn = New System.Windows.Forms.CheckBox()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_imps
        '
        Me.c_imps.AutoSize = True
        Me.c_imps.Checked = True
        Me.c_imps.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_imps.Location = New System.Drawing.Point(18, 122)
        Me.c_imps.Name = "c_imps"
        Me.c_imps.Size = New System.Drawing.Size(174, 17)
        Me.c_imps.TabIndex = 4
        Me.c_imps.Text = "Importa prova SPT da catalogo"
        Me.c_imps.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.c_imp0)
        Me.GroupBox2.Controls.Add(Me.c_dwn_nnod)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(343, 75)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Identificazione degli elementi del DolmenWin"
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
        Me.c_imp0.Text = "Importa NODO VINCOLATO." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nome del n" & _
            "odo da cui trarre sollecitazioni e dati geometrici."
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
        Me.c_annulla.Location = New System.Drawing.Point(282, 200)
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
        Me.c_ok.Location = New System.Drawing.Point(201, 200)
        Me.c_ok.Name = "c_ok"
        Me.c_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_ok.TabIndex = 0
        Me.c_ok.Text = "OK"
        Me.c_ok.UseVisualStyleBackColor = True
        '
        'c_imst
        '
        Me.c_imst.AutoSize = True
        Me.c_imst.Checked = True
        Me.c_imst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_imst.Location = New System.Drawing.Point(18, 99)
        Me.c_imst.Name = "c_imst"
        Me.c_imst.Size = New System.Drawing.Size(171, 17)
        Me.c_imst.TabIndex = 3
        Me.c_imst.Text = "Importa stratigrafia da catalogo"
        Me.c_imst.UseVisualStyleBackColor = True
        '
        'c_prmc
        '
        Me.c_prmc.AutoSize = True
        Me.c_prmc.Checked = True
        Me.c_prmc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_prmc.Location = New System.Drawing.Point(18, 145)
        Me.c_prmc.Name = "c_prmc"
        Me.c_prmc.Size = New System.Drawing.Size(233, 17)
        Me.c_prmc.TabIndex = 5
        Me.c_prmc.Text = "Proponi i metodi di calcolo automaticamente"
        Me.c_prmc.UseVisualStyleBackColor = True
        '
        'c_clpmn
        '
        Me.c_clpmn.AutoSize = True
        Me.c_clpmn.Checked = True
        Me.c_clpmn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_clpmn.Location = New System.Drawing.Point(18, 168)
        Me.c_clpmn.Name = "c_clpmn"
        Me.c_clpmn.Size = New System.Drawing.Size(252, 17)
        Me.c_clpmn.TabIndex = 6
        Me.c_clpmn.Text = "Calcola la lunghezza del palo minima necessaria"
        Me.c_clpmn.UseVisualStyleBackColor = True
        '
        'DlgImportaDol3d
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 233)
        Me.Controls.Add(Me.c_prmc)
        Me.Controls.Add(Me.c_clpmn)
        Me.Controls.Add(Me.c_imst)
        Me.Controls.Add(Me.c_imps)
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
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_imps As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents c_dwn_nnod As System.Windows.Forms.TextBox
    Friend WithEvents c_annulla As System.Windows.Forms.Button
    Friend WithEvents c_ok As System.Windows.Forms.Button
    Friend WithEvents c_imst As System.Windows.Forms.CheckBox
    Friend WithEvents c_imp0 As System.Windows.Forms.RadioButton
    Friend WithEvents c_prmc As System.Windows.Forms.CheckBox
    Friend WithEvents c_clpmn As System.Windows.Forms.CheckBox
End Class
