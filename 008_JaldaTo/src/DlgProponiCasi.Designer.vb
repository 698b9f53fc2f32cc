<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgProponiCasi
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
    Friend WithEvents c_annulla As System.Windows.Forms.Button
    Friend WithEvents c_ok As System.Windows.Forms.Button
    Friend WithEvents c_eli_esi As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_gen_dm88 As System.Windows.Forms.CheckBox
    Friend WithEvents c_gen_ntc08app1 As System.Windows.Forms.CheckBox
    Friend WithEvents c_gen_ntc08app2 As System.Windows.Forms.CheckBox
    Friend WithEvents c_gen_ntc18app2 As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgProponiCasi))
        Me.c_annulla = New System.Windows.Forms.Button()
        Me.c_ok = New System.Windows.Forms.Button()
        Me.c_eli_esi = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_gen_dm88 = New System.Windows.Forms.CheckBox()
        Me.c_gen_ntc08app1 = New System.Windows.Forms.CheckBox()
        Me.c_gen_ntc08app2 = New System.Windows.Forms.CheckBox()
        Me.c_gen_ntc18app2 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'c_annulla
        '
        Me.c_annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_annulla.Image = CType(resources.GetObject("c_annulla.Image"), System.Drawing.Image)
        Me.c_annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_annulla.Location = New System.Drawing.Point(402, 186)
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
        Me.c_ok.Location = New System.Drawing.Point(321, 186)
        Me.c_ok.Name = "c_ok"
        Me.c_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_ok.TabIndex = 0
        Me.c_ok.Text = "OK"
        Me.c_ok.UseVisualStyleBackColor = True
        '
        'c_eli_esi
        '
        Me.c_eli_esi.AutoSize = True
        Me.c_eli_esi.Checked = True
        Me.c_eli_esi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_eli_esi.Location = New System.Drawing.Point(12, 160)
        Me.c_eli_esi.Name = "c_eli_esi"
        Me.c_eli_esi.Size = New System.Drawing.Size(195, 17)
        Me.c_eli_esi.TabIndex = 6
        Me.c_eli_esi.Text = "Elimina i casi di calcolo già esistenti."
        Me.c_eli_esi.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(398, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Genera automaticamente i casi di calcolo e tutti i coefficienti di sicurezza nece" & _
            "ssari."
        '
        'c_gen_dm88
        '
        Me.c_gen_dm88.AutoSize = True
        Me.c_gen_dm88.Checked = True
        Me.c_gen_dm88.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_gen_dm88.Location = New System.Drawing.Point(12, 47)
        Me.c_gen_dm88.Name = "c_gen_dm88"
        Me.c_gen_dm88.Size = New System.Drawing.Size(449, 17)
        Me.c_gen_dm88.TabIndex = 3
        Me.c_gen_dm88.Text = "Genera caso per calcolo secondo Decreto del Ministero dei lavori pubblici 11 marz" & _
            "o 1988."
        Me.c_gen_dm88.UseVisualStyleBackColor = True
        '
        'c_gen_ntc08app1
        '
        Me.c_gen_ntc08app1.AutoSize = True
        Me.c_gen_ntc08app1.Checked = True
        Me.c_gen_ntc08app1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_gen_ntc08app1.Location = New System.Drawing.Point(12, 70)
        Me.c_gen_ntc08app1.Name = "c_gen_ntc08app1"
        Me.c_gen_ntc08app1.Size = New System.Drawing.Size(355, 17)
        Me.c_gen_ntc08app1.TabIndex = 4
        Me.c_gen_ntc08app1.Text = "Genera casi per calcolo secondo NTC 14 gennaio 2008, approccio 1."
        Me.c_gen_ntc08app1.UseVisualStyleBackColor = True
        '
        'c_gen_ntc08app2
        '
        Me.c_gen_ntc08app2.AutoSize = True
        Me.c_gen_ntc08app2.Checked = True
        Me.c_gen_ntc08app2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_gen_ntc08app2.Location = New System.Drawing.Point(12, 93)
        Me.c_gen_ntc08app2.Name = "c_gen_ntc08app2"
        Me.c_gen_ntc08app2.Size = New System.Drawing.Size(359, 17)
        Me.c_gen_ntc08app2.TabIndex = 5
        Me.c_gen_ntc08app2.Text = "Genera caso per calcolo secondo NTC 14 gennaio 2008, approccio 2."
        Me.c_gen_ntc08app2.UseVisualStyleBackColor = True
        '
        'c_gen_ntc18app2
        '
        Me.c_gen_ntc18app2.AutoSize = True
        Me.c_gen_ntc18app2.Checked = True
        Me.c_gen_ntc18app2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_gen_ntc18app2.Location = New System.Drawing.Point(12, 116)
        Me.c_gen_ntc18app2.Name = "c_gen_ntc18app2"
        Me.c_gen_ntc18app2.Size = New System.Drawing.Size(359, 17)
        Me.c_gen_ntc18app2.TabIndex = 7
        Me.c_gen_ntc18app2.Text = "Genera caso per calcolo secondo NTC 17 gennaio 2018, approccio 2."
        Me.c_gen_ntc18app2.UseVisualStyleBackColor = True
        '
        'DlgProponiCasi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(489, 221)
        Me.Controls.Add(Me.c_gen_ntc18app2)
        Me.Controls.Add(Me.c_gen_ntc08app2)
        Me.Controls.Add(Me.c_gen_ntc08app1)
        Me.Controls.Add(Me.c_gen_dm88)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_eli_esi)
        Me.Controls.Add(Me.c_annulla)
        Me.Controls.Add(Me.c_ok)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DlgProponiCasi"
        Me.ShowInTaskbar = False
        Me.Text = "Genera casi di calcolo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
