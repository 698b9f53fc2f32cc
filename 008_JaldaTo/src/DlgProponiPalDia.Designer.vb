<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgProponiPalDia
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
  Friend WithEvents c_dpas As OmniaIS.CtrNumero
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents c_dmax As OmniaIS.CtrNumero
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents c_dmin As OmniaIS.CtrNumero
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents c_cas_nome As System.Windows.Forms.TextBox
  Friend WithEvents c_cas As System.Windows.Forms.ComboBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents c_annulla As System.Windows.Forms.Button
  Friend WithEvents c_ok As System.Windows.Forms.Button

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgProponiPalDia))
    Me.c_dpas = New OmniaIS.CtrNumero()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.c_dmax = New OmniaIS.CtrNumero()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.c_dmin = New OmniaIS.CtrNumero()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.c_cas_nome = New System.Windows.Forms.TextBox()
    Me.c_cas = New System.Windows.Forms.ComboBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.c_annulla = New System.Windows.Forms.Button()
    Me.c_ok = New System.Windows.Forms.Button()
    Me.SuspendLayout()
    '
    'c_dpas
    '
    Me.c_dpas.Location = New System.Drawing.Point(348, 91)
    Me.c_dpas.Name = "c_dpas"
    Me.c_dpas.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Valore, 1.0R)
    Me.c_dpas.Size = New System.Drawing.Size(68, 20)
    Me.c_dpas.TabIndex = 36
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(303, 94)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(39, 13)
    Me.Label6.TabIndex = 35
    Me.Label6.Text = "Passo:"
    '
    'c_dmax
    '
    Me.c_dmax.Location = New System.Drawing.Point(219, 91)
    Me.c_dmax.Name = "c_dmax"
    Me.c_dmax.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Valore, 1.0R)
    Me.c_dmax.Size = New System.Drawing.Size(68, 20)
    Me.c_dmax.TabIndex = 34
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(154, 95)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(59, 13)
    Me.Label5.TabIndex = 33
    Me.Label5.Text = "Diam. max:"
    '
    'c_dmin
    '
    Me.c_dmin.Location = New System.Drawing.Point(71, 91)
    Me.c_dmin.Name = "c_dmin"
    Me.c_dmin.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Valore, 1.0R)
    Me.c_dmin.Size = New System.Drawing.Size(68, 20)
    Me.c_dmin.TabIndex = 32
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(9, 95)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(56, 13)
    Me.Label4.TabIndex = 31
    Me.Label4.Text = "Diam. min:"
    '
    'c_cas_nome
    '
    Me.c_cas_nome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.c_cas_nome.Location = New System.Drawing.Point(93, 63)
    Me.c_cas_nome.Name = "c_cas_nome"
    Me.c_cas_nome.ReadOnly = True
    Me.c_cas_nome.Size = New System.Drawing.Size(323, 20)
    Me.c_cas_nome.TabIndex = 29
    '
    'c_cas
    '
    Me.c_cas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.c_cas.FormattingEnabled = True
    Me.c_cas.Location = New System.Drawing.Point(12, 63)
    Me.c_cas.Name = "c_cas"
    Me.c_cas.Size = New System.Drawing.Size(75, 21)
    Me.c_cas.TabIndex = 28
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(12, 47)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(155, 13)
    Me.Label2.TabIndex = 26
    Me.Label2.Text = "Caso di calcolo da considerare:"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(12, 9)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(389, 13)
    Me.Label1.TabIndex = 25
    Me.Label1.Text = "Modifica il diametro del palo fino a raggiungere la portata specificata, se possi" & _
        "bile."
    '
    'c_annulla
    '
    Me.c_annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.c_annulla.Image = CType(resources.GetObject("c_annulla.Image"), System.Drawing.Image)
    Me.c_annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.c_annulla.Location = New System.Drawing.Point(341, 131)
    Me.c_annulla.Name = "c_annulla"
    Me.c_annulla.Size = New System.Drawing.Size(75, 23)
    Me.c_annulla.TabIndex = 24
    Me.c_annulla.Text = "    Annulla"
    Me.c_annulla.UseVisualStyleBackColor = True
    '
    'c_ok
    '
    Me.c_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.c_ok.Image = CType(resources.GetObject("c_ok.Image"), System.Drawing.Image)
    Me.c_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.c_ok.Location = New System.Drawing.Point(260, 131)
    Me.c_ok.Name = "c_ok"
    Me.c_ok.Size = New System.Drawing.Size(75, 23)
    Me.c_ok.TabIndex = 23
    Me.c_ok.Text = "OK"
    Me.c_ok.UseVisualStyleBackColor = True
    '
    'DlgProponiPalDia
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(428, 166)
    Me.Controls.Add(Me.c_dpas)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.c_dmax)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.c_dmin)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.c_cas_nome)
    Me.Controls.Add(Me.c_cas)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.c_annulla)
    Me.Controls.Add(Me.c_ok)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "DlgProponiPalDia"
    Me.Text = "Diametro per portata"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
End Class
