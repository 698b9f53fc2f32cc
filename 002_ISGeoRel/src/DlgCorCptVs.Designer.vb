<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgCorCptVs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgCorCptVs))
        Me.c_ok = New System.Windows.Forms.Button()
        Me.c_annulla = New System.Windows.Forms.Button()
        Me.c_vs = New OmniaIS.CtrIntCptVs()
        Me.SuspendLayout()
        '
        'c_ok
        '
        Me.c_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ok.Image = CType(resources.GetObject("c_ok.Image"), System.Drawing.Image)
        Me.c_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_ok.Location = New System.Drawing.Point(116, 147)
        Me.c_ok.Name = "c_ok"
        Me.c_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_ok.TabIndex = 1
        Me.c_ok.Text = "OK"
        Me.c_ok.UseVisualStyleBackColor = True
        '
        'c_annulla
        '
        Me.c_annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_annulla.Image = CType(resources.GetObject("c_annulla.Image"), System.Drawing.Image)
        Me.c_annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_annulla.Location = New System.Drawing.Point(197, 147)
        Me.c_annulla.Name = "c_annulla"
        Me.c_annulla.Size = New System.Drawing.Size(75, 23)
        Me.c_annulla.TabIndex = 2
        Me.c_annulla.Text = "    Annulla"
        Me.c_annulla.UseVisualStyleBackColor = True
        '
        'c_vs
        '
        Me.c_vs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_vs.Location = New System.Drawing.Point(12, 12)
        Me.c_vs.Name = "c_vs"
        Me.c_vs.Size = New System.Drawing.Size(260, 129)
        Me.c_vs.TabIndex = 3
        '
        'DlgCorCptVs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 182)
        Me.Controls.Add(Me.c_vs)
        Me.Controls.Add(Me.c_annulla)
        Me.Controls.Add(Me.c_ok)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DlgCorCptVs"
        Me.ShowInTaskbar = False
        Me.Text = "Correlazioni CPT-Vs"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c_ok As System.Windows.Forms.Button
    Friend WithEvents c_annulla As System.Windows.Forms.Button
    Friend WithEvents c_vs As OmniaIS.CtrIntCptVs
End Class
