<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgProponiPalLun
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgProponiPalLun))
        Me.c_annulla = New System.Windows.Forms.Button()
        Me.c_ok = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.c_cas_nome = New System.Windows.Forms.TextBox()
        Me.c_cas = New System.Windows.Forms.ComboBox()
        Me.c_lmin = New OmniaIS.CtrNumero()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.c_lpas = New OmniaIS.CtrNumero()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c_lmax = New OmniaIS.CtrNumero()
        Me.SuspendLayout()
        '
        'c_annulla
        '
        Me.c_annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_annulla.Image = CType(resources.GetObject("c_annulla.Image"), System.Drawing.Image)
        Me.c_annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_annulla.Location = New System.Drawing.Point(341, 131)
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
        Me.c_ok.Location = New System.Drawing.Point(260, 131)
        Me.c_ok.Name = "c_ok"
        Me.c_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_ok.TabIndex = 9
        Me.c_ok.Text = "OK"
        Me.c_ok.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(401, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Modifica la lunghezza del palo fino a raggiungere la portata specificata, se poss" & _
            "ibile."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Caso di calcolo da considerare:"
        '
        'c_cas_nome
        '
        Me.c_cas_nome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_nome.Location = New System.Drawing.Point(93, 63)
        Me.c_cas_nome.Name = "c_cas_nome"
        Me.c_cas_nome.ReadOnly = True
        Me.c_cas_nome.Size = New System.Drawing.Size(323, 20)
        Me.c_cas_nome.TabIndex = 15
        '
        'c_cas
        '
        Me.c_cas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_cas.FormattingEnabled = True
        Me.c_cas.Location = New System.Drawing.Point(12, 63)
        Me.c_cas.Name = "c_cas"
        Me.c_cas.Size = New System.Drawing.Size(75, 21)
        Me.c_cas.TabIndex = 14
        '
        'c_lmin
        '
        Me.c_lmin.Location = New System.Drawing.Point(71, 91)
        Me.c_lmin.Name = "c_lmin"
        Me.c_lmin.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_lmin.Size = New System.Drawing.Size(68, 20)
        Me.c_lmin.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Lung. min:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(303, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Passo:"
        '
        'c_lpas
        '
        Me.c_lpas.Location = New System.Drawing.Point(348, 91)
        Me.c_lpas.Name = "c_lpas"
        Me.c_lpas.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_lpas.Size = New System.Drawing.Size(68, 20)
        Me.c_lpas.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(154, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Lung. max:"
        '
        'c_lmax
        '
        Me.c_lmax.Location = New System.Drawing.Point(219, 91)
        Me.c_lmax.Name = "c_lmax"
        Me.c_lmax.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_lmax.Size = New System.Drawing.Size(68, 20)
        Me.c_lmax.TabIndex = 20
        '
        'DlgProponiPalLun
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 166)
        Me.Controls.Add(Me.c_lpas)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.c_lmax)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.c_lmin)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.c_cas_nome)
        Me.Controls.Add(Me.c_cas)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_annulla)
        Me.Controls.Add(Me.c_ok)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DlgProponiPalLun"
        Me.ShowInTaskbar = False
        Me.Text = "Lunghezza per portata"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_annulla As System.Windows.Forms.Button
    Friend WithEvents c_ok As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents c_cas_nome As System.Windows.Forms.TextBox
    Friend WithEvents c_cas As System.Windows.Forms.ComboBox
    Friend WithEvents c_lmin As OmniaIS.CtrNumero
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents c_lpas As OmniaIS.CtrNumero
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_lmax As OmniaIS.CtrNumero
End Class
