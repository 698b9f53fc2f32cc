<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgCoefNTC08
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgCoefNTC08))
        Me.c_annulla = New System.Windows.Forms.Button()
        Me.c_ok = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.c_ntc08_gRsc = New System.Windows.Forms.TextBox()
        Me.c_ntc08_gRcp = New System.Windows.Forms.TextBox()
        Me.c_ntc08_ggt = New System.Windows.Forms.TextBox()
        Me.c_ntc08_gsu = New System.Windows.Forms.TextBox()
        Me.c_ntc08_gcoe = New System.Windows.Forms.TextBox()
        Me.c_ntc08_gfi = New System.Windows.Forms.TextBox()
        Me.c_ntc08_gaG1s = New System.Windows.Forms.TextBox()
        Me.c_ntc08_gaG1f = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.c_ntc08_ap2 = New System.Windows.Forms.RadioButton()
        Me.c_ntc08_ap1c2 = New System.Windows.Forms.RadioButton()
        Me.c_ntc08_ap1c1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.c_ntc08_sisatt = New System.Windows.Forms.CheckBox()
        Me.c_ntc08_sisfo = New OmniaIS.CtrNumero()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_ntc08_sisct = New System.Windows.Forms.ComboBox()
        Me.c_ntc08_siscs = New System.Windows.Forms.ComboBox()
        Me.c_ntc08_kh = New System.Windows.Forms.TextBox()
        Me.c_ntc08_sisag = New OmniaIS.CtrNumero()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_annulla
        '
        Me.c_annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_annulla.Image = CType(resources.GetObject("c_annulla.Image"), System.Drawing.Image)
        Me.c_annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_annulla.Location = New System.Drawing.Point(384, 433)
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
        Me.c_ok.Location = New System.Drawing.Point(303, 433)
        Me.c_ok.Name = "c_ok"
        Me.c_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_ok.TabIndex = 7
        Me.c_ok.Text = "OK"
        Me.c_ok.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.c_ntc08_gRsc)
        Me.GroupBox1.Controls.Add(Me.c_ntc08_gRcp)
        Me.GroupBox1.Controls.Add(Me.c_ntc08_ggt)
        Me.GroupBox1.Controls.Add(Me.c_ntc08_gsu)
        Me.GroupBox1.Controls.Add(Me.c_ntc08_gcoe)
        Me.GroupBox1.Controls.Add(Me.c_ntc08_gfi)
        Me.GroupBox1.Controls.Add(Me.c_ntc08_gaG1s)
        Me.GroupBox1.Controls.Add(Me.c_ntc08_gaG1f)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.c_ntc08_ap2)
        Me.GroupBox1.Controls.Add(Me.c_ntc08_ap1c2)
        Me.GroupBox1.Controls.Add(Me.c_ntc08_ap1c1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(447, 212)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Scelta dell'approccio"
        '
        'c_ntc08_gRsc
        '
        Me.c_ntc08_gRsc.Location = New System.Drawing.Point(339, 179)
        Me.c_ntc08_gRsc.Name = "c_ntc08_gRsc"
        Me.c_ntc08_gRsc.ReadOnly = True
        Me.c_ntc08_gRsc.Size = New System.Drawing.Size(100, 20)
        Me.c_ntc08_gRsc.TabIndex = 67
        '
        'c_ntc08_gRcp
        '
        Me.c_ntc08_gRcp.Location = New System.Drawing.Point(339, 153)
        Me.c_ntc08_gRcp.Name = "c_ntc08_gRcp"
        Me.c_ntc08_gRcp.ReadOnly = True
        Me.c_ntc08_gRcp.Size = New System.Drawing.Size(100, 20)
        Me.c_ntc08_gRcp.TabIndex = 66
        '
        'c_ntc08_ggt
        '
        Me.c_ntc08_ggt.Location = New System.Drawing.Point(339, 127)
        Me.c_ntc08_ggt.Name = "c_ntc08_ggt"
        Me.c_ntc08_ggt.ReadOnly = True
        Me.c_ntc08_ggt.Size = New System.Drawing.Size(100, 20)
        Me.c_ntc08_ggt.TabIndex = 65
        '
        'c_ntc08_gsu
        '
        Me.c_ntc08_gsu.Location = New System.Drawing.Point(339, 101)
        Me.c_ntc08_gsu.Name = "c_ntc08_gsu"
        Me.c_ntc08_gsu.ReadOnly = True
        Me.c_ntc08_gsu.Size = New System.Drawing.Size(100, 20)
        Me.c_ntc08_gsu.TabIndex = 64
        '
        'c_ntc08_gcoe
        '
        Me.c_ntc08_gcoe.Location = New System.Drawing.Point(111, 179)
        Me.c_ntc08_gcoe.Name = "c_ntc08_gcoe"
        Me.c_ntc08_gcoe.ReadOnly = True
        Me.c_ntc08_gcoe.Size = New System.Drawing.Size(100, 20)
        Me.c_ntc08_gcoe.TabIndex = 63
        '
        'c_ntc08_gfi
        '
        Me.c_ntc08_gfi.Location = New System.Drawing.Point(112, 153)
        Me.c_ntc08_gfi.Name = "c_ntc08_gfi"
        Me.c_ntc08_gfi.ReadOnly = True
        Me.c_ntc08_gfi.Size = New System.Drawing.Size(100, 20)
        Me.c_ntc08_gfi.TabIndex = 62
        '
        'c_ntc08_gaG1s
        '
        Me.c_ntc08_gaG1s.Location = New System.Drawing.Point(111, 127)
        Me.c_ntc08_gaG1s.Name = "c_ntc08_gaG1s"
        Me.c_ntc08_gaG1s.ReadOnly = True
        Me.c_ntc08_gaG1s.Size = New System.Drawing.Size(100, 20)
        Me.c_ntc08_gaG1s.TabIndex = 61
        '
        'c_ntc08_gaG1f
        '
        Me.c_ntc08_gaG1f.Location = New System.Drawing.Point(111, 101)
        Me.c_ntc08_gaG1f.Name = "c_ntc08_gaG1f"
        Me.c_ntc08_gaG1f.ReadOnly = True
        Me.c_ntc08_gaG1f.Size = New System.Drawing.Size(100, 20)
        Me.c_ntc08_gaG1f.TabIndex = 60
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(238, 130)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(81, 13)
        Me.Label28.TabIndex = 59
        Me.Label28.Text = "Coeff. gamma g"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 104)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(95, 13)
        Me.Label35.TabIndex = 57
        Me.Label35.Text = "Coeff. gamma G1,f"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 156)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 13)
        Me.Label34.TabIndex = 51
        Me.Label34.Text = "Coeff. gamma fi"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(4, 130)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(97, 13)
        Me.Label29.TabIndex = 50
        Me.Label29.Text = "Coeff. gamma G1,s"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(238, 182)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(91, 13)
        Me.Label30.TabIndex = 55
        Me.Label30.Text = "Coeff. gamma R,s"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 182)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(83, 13)
        Me.Label33.TabIndex = 52
        Me.Label33.Text = "Coeff. gamma c'"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(238, 156)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(92, 13)
        Me.Label31.TabIndex = 54
        Me.Label31.Text = "Coeff. gamma R,c"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(238, 104)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(86, 13)
        Me.Label32.TabIndex = 53
        Me.Label32.Text = "Coeff. gamma su"
        '
        'c_ntc08_ap2
        '
        Me.c_ntc08_ap2.AutoSize = True
        Me.c_ntc08_ap2.Location = New System.Drawing.Point(9, 67)
        Me.c_ntc08_ap2.Name = "c_ntc08_ap2"
        Me.c_ntc08_ap2.Size = New System.Drawing.Size(145, 17)
        Me.c_ntc08_ap2.TabIndex = 2
        Me.c_ntc08_ap2.Text = "Approccio 2 (A1+M1+R3)"
        Me.c_ntc08_ap2.UseVisualStyleBackColor = True
        '
        'c_ntc08_ap1c2
        '
        Me.c_ntc08_ap1c2.AutoSize = True
        Me.c_ntc08_ap1c2.Location = New System.Drawing.Point(9, 44)
        Me.c_ntc08_ap1c2.Name = "c_ntc08_ap1c2"
        Me.c_ntc08_ap1c2.Size = New System.Drawing.Size(255, 17)
        Me.c_ntc08_ap1c2.TabIndex = 1
        Me.c_ntc08_ap1c2.Text = "Approccio 1, Combinazione 2 (GEO: A2+M2+R2)"
        Me.c_ntc08_ap1c2.UseVisualStyleBackColor = True
        '
        'c_ntc08_ap1c1
        '
        Me.c_ntc08_ap1c1.AutoSize = True
        Me.c_ntc08_ap1c1.Checked = True
        Me.c_ntc08_ap1c1.Location = New System.Drawing.Point(9, 21)
        Me.c_ntc08_ap1c1.Name = "c_ntc08_ap1c1"
        Me.c_ntc08_ap1c1.Size = New System.Drawing.Size(254, 17)
        Me.c_ntc08_ap1c1.TabIndex = 0
        Me.c_ntc08_ap1c1.TabStop = True
        Me.c_ntc08_ap1c1.Text = "Approccio 1, Combinazione 1 (STR: A1+M1+R1)"
        Me.c_ntc08_ap1c1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.c_ntc08_sisatt)
        Me.GroupBox2.Controls.Add(Me.c_ntc08_sisfo)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.c_ntc08_sisct)
        Me.GroupBox2.Controls.Add(Me.c_ntc08_siscs)
        Me.GroupBox2.Controls.Add(Me.c_ntc08_kh)
        Me.GroupBox2.Controls.Add(Me.c_ntc08_sisag)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 230)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(447, 197)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Azione sismica"
        '
        'c_ntc08_sisatt
        '
        Me.c_ntc08_sisatt.AutoSize = True
        Me.c_ntc08_sisatt.Location = New System.Drawing.Point(6, 19)
        Me.c_ntc08_sisatt.Name = "c_ntc08_sisatt"
        Me.c_ntc08_sisatt.Size = New System.Drawing.Size(279, 17)
        Me.c_ntc08_sisatt.TabIndex = 72
        Me.c_ntc08_sisatt.Text = "Calcola i coefficienti per verifica in condizioni sismiche"
        Me.c_ntc08_sisatt.UseVisualStyleBackColor = True
        '
        'c_ntc08_sisfo
        '
        Me.c_ntc08_sisfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_sisfo.Location = New System.Drawing.Point(339, 50)
        Me.c_ntc08_sisfo.Name = "c_ntc08_sisfo"
        Me.c_ntc08_sisfo.NumGrandezza = New OmniaIS.UMisGrandezza("", CType(0, Units.Dimensione), CType(0, Units.TipoDimensione), 1.0R)
        Me.c_ntc08_sisfo.NumOpzioni = New Units.OpzTestoNumero(CType(0, Units.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_ntc08_sisfo.Size = New System.Drawing.Size(100, 20)
        Me.c_ntc08_sisfo.TabIndex = 71
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 13)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Categoria topografica"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 13)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Categoria di sottosuolo"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(321, 26)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Accelerazione orizzontale massima attesa su sito di riferimento rigido, ag:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(323, 29)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Valore massimo del fattore di amplificazione dello spettro in accelerazione orizz" & _
            "ontale, Fo:"
        '
        'c_ntc08_sisct
        '
        Me.c_ntc08_sisct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_ntc08_sisct.FormattingEnabled = True
        Me.c_ntc08_sisct.Location = New System.Drawing.Point(181, 107)
        Me.c_ntc08_sisct.Name = "c_ntc08_sisct"
        Me.c_ntc08_sisct.Size = New System.Drawing.Size(258, 21)
        Me.c_ntc08_sisct.TabIndex = 66
        '
        'c_ntc08_siscs
        '
        Me.c_ntc08_siscs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_ntc08_siscs.FormattingEnabled = True
        Me.c_ntc08_siscs.Location = New System.Drawing.Point(181, 136)
        Me.c_ntc08_siscs.Name = "c_ntc08_siscs"
        Me.c_ntc08_siscs.Size = New System.Drawing.Size(258, 21)
        Me.c_ntc08_siscs.TabIndex = 65
        '
        'c_ntc08_kh
        '
        Me.c_ntc08_kh.Location = New System.Drawing.Point(181, 169)
        Me.c_ntc08_kh.Name = "c_ntc08_kh"
        Me.c_ntc08_kh.ReadOnly = True
        Me.c_ntc08_kh.Size = New System.Drawing.Size(100, 20)
        Me.c_ntc08_kh.TabIndex = 63
        '
        'c_ntc08_sisag
        '
        Me.c_ntc08_sisag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_sisag.Location = New System.Drawing.Point(339, 76)
        Me.c_ntc08_sisag.Name = "c_ntc08_sisag"
        Me.c_ntc08_sisag.NumGrandezza = New OmniaIS.UMisGrandezza("", CType(13, Units.Dimensione), CType(0, Units.TipoDimensione), 1.0R)
        Me.c_ntc08_sisag.NumOpzioni = New Units.OpzTestoNumero(CType(0, Units.OpzTestoNumero.MetodoArrotondamento), 2, 6, -1, 0)
        Me.c_ntc08_sisag.Size = New System.Drawing.Size(100, 20)
        Me.c_ntc08_sisag.TabIndex = 62
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(75, 172)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(90, 13)
        Me.Label39.TabIndex = 60
        Me.Label39.Text = "Coeff. Sismico Kh"
        '
        'DlgCoefNTC08
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 468)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.c_annulla)
        Me.Controls.Add(Me.c_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DlgCoefNTC08"
        Me.ShowInTaskbar = False
        Me.Text = "Coefficienti per NTC 08"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c_annulla As System.Windows.Forms.Button
    Friend WithEvents c_ok As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents c_ntc08_ap2 As System.Windows.Forms.RadioButton
    Friend WithEvents c_ntc08_ap1c2 As System.Windows.Forms.RadioButton
    Friend WithEvents c_ntc08_ap1c1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents c_ntc08_gcoe As System.Windows.Forms.TextBox
    Friend WithEvents c_ntc08_gfi As System.Windows.Forms.TextBox
    Friend WithEvents c_ntc08_gaG1s As System.Windows.Forms.TextBox
    Friend WithEvents c_ntc08_gaG1f As System.Windows.Forms.TextBox
    Friend WithEvents c_ntc08_gRsc As System.Windows.Forms.TextBox
    Friend WithEvents c_ntc08_gRcp As System.Windows.Forms.TextBox
    Friend WithEvents c_ntc08_ggt As System.Windows.Forms.TextBox
    Friend WithEvents c_ntc08_gsu As System.Windows.Forms.TextBox
    Friend WithEvents c_ntc08_kh As System.Windows.Forms.TextBox
    Friend WithEvents c_ntc08_sisag As OmniaIS.CtrNumero
    Friend WithEvents c_ntc08_sisct As System.Windows.Forms.ComboBox
    Friend WithEvents c_ntc08_siscs As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_ntc08_sisfo As OmniaIS.CtrNumero
    Friend WithEvents c_ntc08_sisatt As System.Windows.Forms.CheckBox
End Class
