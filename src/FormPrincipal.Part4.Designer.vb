Partial Class FormPrincipal
    Inherits System.Windows.Forms.Form

    'REQUIRED BY THE FORM DESIGNER
    'It can be modified using the form designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrincipal))
        Me.ListBoxFire.Font = New System.Drawing.Font("OCR A Extended", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxFire.FormattingEnabled = True
        Me.ListBoxFire.HorizontalScrollbar = True
        Me.ListBoxFire.ItemHeight = 12
        Me.ListBoxFire.Location = New System.Drawing.Point(632, 548)
        Me.ListBoxFire.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBoxFire.Name = "ListBoxFire"
        Me.ListBoxFire.Size = New System.Drawing.Size(146, 4)
        Me.ListBoxFire.TabIndex = 115
        Me.ListBoxFire.Visible = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(782, 508)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(52, 61)
        Me.PictureBox9.TabIndex = 114
        Me.PictureBox9.TabStop = False
        '
        'Z_MYMAC
        '
        Me.Z_MYMAC.Font = New System.Drawing.Font("Lucida Sans", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_MYMAC.Location = New System.Drawing.Point(341, 443)
        Me.Z_MYMAC.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_MYMAC.Name = "Z_MYMAC"
        Me.Z_MYMAC.Size = New System.Drawing.Size(203, 30)
        Me.Z_MYMAC.TabIndex = 112
        Me.Z_MYMAC.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(611, 526)
        Me.Label42.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(168, 22)
        Me.Label42.TabIndex = 111
        Me.Label42.Text = "Guardar cambios"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(22, 23)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox4.TabIndex = 109
        Me.PictureBox4.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label24.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(82, 60)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(147, 15)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = "Acceso internet / Red"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label25.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(80, 36)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(136, 24)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "Traffic Filter"
        '
        'GroupBoxKripto
        '
        Me.GroupBoxKripto.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxKripto.Controls.Add(Me.Label79)
        Me.GroupBoxKripto.Controls.Add(Me.List_Comandos)
        Me.GroupBoxKripto.Controls.Add(Me.ListCrypto)
        Me.GroupBoxKripto.Controls.Add(Me.List_From2)
        Me.GroupBoxKripto.Controls.Add(Me.List_Exclure)
        Me.GroupBoxKripto.Controls.Add(Me.ListBox2)
        Me.GroupBoxKripto.Controls.Add(Me.Z_TOTALFILESKRYPTO)
        Me.GroupBoxKripto.Controls.Add(Me.ListBox1_Krypto)
        Me.GroupBoxKripto.Controls.Add(Me.L_ACTUALKRYPTO)
        Me.GroupBoxKripto.Controls.Add(Me.Z_ACTUALKRYPTO)
        Me.GroupBoxKripto.Controls.Add(Me.Z_ERRORSKRYPTO)
        Me.GroupBoxKripto.Controls.Add(Me.Label61)
        Me.GroupBoxKripto.Controls.Add(Me.Label60)
        Me.GroupBoxKripto.Controls.Add(Me.List_From_Krypto)
        Me.GroupBoxKripto.Controls.Add(Me.Label59)
        Me.GroupBoxKripto.Controls.Add(Me.Label57)
        Me.GroupBoxKripto.Controls.Add(Me.Label58)
        Me.GroupBoxKripto.Controls.Add(Me.Z_TOLERANCE)
        Me.GroupBoxKripto.Controls.Add(Me.Label56)
        Me.GroupBoxKripto.Controls.Add(Me.Label55)
        Me.GroupBoxKripto.Controls.Add(Me.C_LEVELCRYPTO)
        Me.GroupBoxKripto.Controls.Add(Me.Label54)
        Me.GroupBoxKripto.Controls.Add(Me.C_MINUTECRYPTO)
        Me.GroupBoxKripto.Controls.Add(Me.Label53)
        Me.GroupBoxKripto.Controls.Add(Me.O_SAVEKRYPTO)
        Me.GroupBoxKripto.Controls.Add(Me.PictureBox7)
        Me.GroupBoxKripto.Controls.Add(Me.Label32)
        Me.GroupBoxKripto.Controls.Add(Me.Label33)
        Me.GroupBoxKripto.Controls.Add(Me.Label34)
        Me.GroupBoxKripto.Font = New System.Drawing.Font("Lucida Sans", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxKripto.ForeColor = System.Drawing.Color.White
        Me.GroupBoxKripto.Location = New System.Drawing.Point(958, 12)
        Me.GroupBoxKripto.Name = "GroupBoxKripto"
        Me.GroupBoxKripto.Size = New System.Drawing.Size(237, 87)
        Me.GroupBoxKripto.TabIndex = 37
        Me.GroupBoxKripto.TabStop = False
        Me.GroupBoxKripto.Visible = False
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.ForeColor = System.Drawing.Color.White
        Me.Label79.Location = New System.Drawing.Point(20, 152)
        Me.Label79.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(573, 22)
        Me.Label79.TabIndex = 174
        Me.Label79.Text = "Estas dos opciones se pueden modificar desde la plataforma"
        Me.Label79.Visible = False
        '
        'List_Comandos
        '
        Me.List_Comandos.BackColor = System.Drawing.SystemColors.Window
        Me.List_Comandos.Font = New System.Drawing.Font("OCR A Extended", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List_Comandos.FormattingEnabled = True
        Me.List_Comandos.HorizontalScrollbar = True
        Me.List_Comandos.ItemHeight = 12
        Me.List_Comandos.Location = New System.Drawing.Point(14, 336)
        Me.List_Comandos.Margin = New System.Windows.Forms.Padding(2)
        Me.List_Comandos.Name = "List_Comandos"
        Me.List_Comandos.Size = New System.Drawing.Size(184, 4)
        Me.List_Comandos.TabIndex = 173
        Me.List_Comandos.Visible = False
        '
        'ListCrypto
        '
        Me.ListCrypto.Font = New System.Drawing.Font("OCR A Extended", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListCrypto.FormattingEnabled = True
        Me.ListCrypto.HorizontalScrollbar = True
        Me.ListCrypto.ItemHeight = 12
        Me.ListCrypto.Location = New System.Drawing.Point(14, 327)
        Me.ListCrypto.Margin = New System.Windows.Forms.Padding(2)
        Me.ListCrypto.Name = "ListCrypto"
        Me.ListCrypto.Size = New System.Drawing.Size(184, 4)
        Me.ListCrypto.TabIndex = 171
        Me.ListCrypto.Visible = False
        '
        'List_From2
        '
        Me.List_From2.Font = New System.Drawing.Font("OCR A Extended", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List_From2.FormattingEnabled = True
        Me.List_From2.HorizontalScrollbar = True
        Me.List_From2.ItemHeight = 12
        Me.List_From2.Location = New System.Drawing.Point(14, 320)
        Me.List_From2.Margin = New System.Windows.Forms.Padding(2)
        Me.List_From2.Name = "List_From2"
        Me.List_From2.Size = New System.Drawing.Size(184, 4)
        Me.List_From2.TabIndex = 170
        Me.List_From2.Visible = False
        '
        'List_Exclure
        '
        Me.List_Exclure.Font = New System.Drawing.Font("OCR A Extended", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List_Exclure.FormattingEnabled = True
        Me.List_Exclure.HorizontalScrollbar = True
        Me.List_Exclure.ItemHeight = 12
        Me.List_Exclure.Location = New System.Drawing.Point(14, 312)
        Me.List_Exclure.Margin = New System.Windows.Forms.Padding(2)
        Me.List_Exclure.Name = "List_Exclure"
        Me.List_Exclure.Size = New System.Drawing.Size(184, 4)
        Me.List_Exclure.TabIndex = 169
        Me.List_Exclure.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.Font = New System.Drawing.Font("OCR A Extended", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(14, 301)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(184, 4)
        Me.ListBox2.TabIndex = 168
        Me.ListBox2.Visible = False
        '
        'Z_TOTALFILESKRYPTO
        '
        Me.Z_TOTALFILESKRYPTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_TOTALFILESKRYPTO.Location = New System.Drawing.Point(628, 79)
        Me.Z_TOTALFILESKRYPTO.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_TOTALFILESKRYPTO.Name = "Z_TOTALFILESKRYPTO"
        Me.Z_TOTALFILESKRYPTO.Size = New System.Drawing.Size(213, 26)
        Me.Z_TOTALFILESKRYPTO.TabIndex = 167
        Me.Z_TOTALFILESKRYPTO.Text = "0"
        Me.Z_TOTALFILESKRYPTO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Z_TOTALFILESKRYPTO.Visible = False
        '
        'ListBox1_Krypto
        '
        Me.ListBox1_Krypto.Font = New System.Drawing.Font("OCR A Extended", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1_Krypto.FormattingEnabled = True
        Me.ListBox1_Krypto.ItemHeight = 12
        Me.ListBox1_Krypto.Location = New System.Drawing.Point(14, 291)
        Me.ListBox1_Krypto.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBox1_Krypto.Name = "ListBox1_Krypto"
        Me.ListBox1_Krypto.Size = New System.Drawing.Size(184, 4)
        Me.ListBox1_Krypto.TabIndex = 166
        Me.ListBox1_Krypto.Visible = False
        '
        'L_ACTUALKRYPTO
        '
        Me.L_ACTUALKRYPTO.AutoSize = True
        Me.L_ACTUALKRYPTO.Location = New System.Drawing.Point(626, 23)
        Me.L_ACTUALKRYPTO.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.L_ACTUALKRYPTO.Name = "L_ACTUALKRYPTO"
        Me.L_ACTUALKRYPTO.Size = New System.Drawing.Size(206, 22)
        Me.L_ACTUALKRYPTO.TabIndex = 165
        Me.L_ACTUALKRYPTO.Text = "Verificación en curso"
        Me.L_ACTUALKRYPTO.Visible = False
        '
        'Z_ACTUALKRYPTO
        '
        Me.Z_ACTUALKRYPTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_ACTUALKRYPTO.Location = New System.Drawing.Point(628, 109)
        Me.Z_ACTUALKRYPTO.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_ACTUALKRYPTO.Name = "Z_ACTUALKRYPTO"
        Me.Z_ACTUALKRYPTO.Size = New System.Drawing.Size(213, 26)
        Me.Z_ACTUALKRYPTO.TabIndex = 164
        Me.Z_ACTUALKRYPTO.Text = "0"
        Me.Z_ACTUALKRYPTO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Z_ACTUALKRYPTO.Visible = False
        '
        'Z_ERRORSKRYPTO
        '
        Me.Z_ERRORSKRYPTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_ERRORSKRYPTO.Location = New System.Drawing.Point(628, 49)
        Me.Z_ERRORSKRYPTO.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_ERRORSKRYPTO.Name = "Z_ERRORSKRYPTO"
        Me.Z_ERRORSKRYPTO.Size = New System.Drawing.Size(214, 26)
        Me.Z_ERRORSKRYPTO.TabIndex = 162
        Me.Z_ERRORSKRYPTO.Text = "0"
        Me.Z_ERRORSKRYPTO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Z_ERRORSKRYPTO.Visible = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Lucida Sans", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(817, 214)
        Me.Label61.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(27, 27)
        Me.Label61.TabIndex = 161
        Me.Label61.Text = "+"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(269, 540)
        Me.Label60.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(168, 22)
        Me.Label60.TabIndex = 146
        Me.Label60.Text = "Guardar cambios"
        '
        'List_From_Krypto
        '
        Me.List_From_Krypto.Font = New System.Drawing.Font("OCR A Extended", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List_From_Krypto.FormattingEnabled = True
        Me.List_From_Krypto.HorizontalScrollbar = True
        Me.List_From_Krypto.ItemHeight = 17
        Me.List_From_Krypto.Location = New System.Drawing.Point(215, 245)
        Me.List_From_Krypto.Margin = New System.Windows.Forms.Padding(2)
        Me.List_From_Krypto.Name = "List_From_Krypto"
        Me.List_From_Krypto.Size = New System.Drawing.Size(629, 191)
        Me.List_From_Krypto.TabIndex = 121
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(18, 254)
        Me.Label59.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(189, 22)
        Me.Label59.TabIndex = 120
        Me.Label59.Text = "Carpetas a verificar"
        Me.Label59.Visible = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(18, 213)
        Me.Label57.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(173, 22)
        Me.Label57.TabIndex = 119
        Me.Label57.Text = "Tolerancia modif."
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(290, 213)
        Me.Label58.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(85, 22)
        Me.Label58.TabIndex = 118
        Me.Label58.Text = "ficheros"
        '
        'Z_TOLERANCE
        '
        Me.Z_TOLERANCE.Font = New System.Drawing.Font("Lucida Sans", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_TOLERANCE.FormattingEnabled = True
        Me.Z_TOLERANCE.Location = New System.Drawing.Point(215, 210)
        Me.Z_TOLERANCE.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_TOLERANCE.Name = "Z_TOLERANCE"
        Me.Z_TOLERANCE.Size = New System.Drawing.Size(72, 30)
        Me.Z_TOLERANCE.TabIndex = 117
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(606, 210)
        Me.Label56.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(172, 22)
        Me.Label56.TabIndex = 116
        Me.Label56.Text = "Nivel verificación"
        Me.Label56.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(744, 168)
        Me.Label55.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(22, 22)
        Me.Label55.TabIndex = 115
        Me.Label55.Text = "%"
        Me.Label55.Visible = False
        '
        'C_LEVELCRYPTO
        '
        Me.C_LEVELCRYPTO.Font = New System.Drawing.Font("Lucida Sans", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C_LEVELCRYPTO.FormattingEnabled = True
        Me.C_LEVELCRYPTO.Location = New System.Drawing.Point(668, 165)
        Me.C_LEVELCRYPTO.Margin = New System.Windows.Forms.Padding(2)
        Me.C_LEVELCRYPTO.Name = "C_LEVELCRYPTO"
        Me.C_LEVELCRYPTO.Size = New System.Drawing.Size(72, 30)
        Me.C_LEVELCRYPTO.TabIndex = 114
        Me.C_LEVELCRYPTO.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(290, 179)
        Me.Label54.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(88, 22)
        Me.Label54.TabIndex = 113
        Me.Label54.Text = "minutos"
        '
        'C_MINUTECRYPTO
        '
        Me.C_MINUTECRYPTO.Font = New System.Drawing.Font("Lucida Sans", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C_MINUTECRYPTO.FormattingEnabled = True
        Me.C_MINUTECRYPTO.Location = New System.Drawing.Point(215, 176)
        Me.C_MINUTECRYPTO.Margin = New System.Windows.Forms.Padding(2)
        Me.C_MINUTECRYPTO.Name = "C_MINUTECRYPTO"
        Me.C_MINUTECRYPTO.Size = New System.Drawing.Size(72, 30)
        Me.C_MINUTECRYPTO.TabIndex = 112
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(18, 179)
        Me.Label53.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(136, 22)
        Me.Label53.TabIndex = 111
        Me.Label53.Text = "Verificar cada"
        '
        'O_SAVEKRYPTO
        '
        Me.O_SAVEKRYPTO.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.O_SAVEKRYPTO.Image = CType(resources.GetObject("O_SAVEKRYPTO.Image"), System.Drawing.Image)
        Me.O_SAVEKRYPTO.Location = New System.Drawing.Point(214, 525)
        Me.O_SAVEKRYPTO.Name = "O_SAVEKRYPTO"
        Me.O_SAVEKRYPTO.Size = New System.Drawing.Size(52, 52)
        Me.O_SAVEKRYPTO.TabIndex = 110
        Me.O_SAVEKRYPTO.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(22, 23)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox7.TabIndex = 109
        Me.PictureBox7.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(18, 110)
        Me.Label32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(433, 22)
        Me.Label32.TabIndex = 75
        Me.Label32.Text = "Configuración Anti-RansomWare (Belvotia 365©)"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label33.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(82, 60)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(119, 15)
        Me.Label33.TabIndex = 17
        Me.Label33.Text = "Anti-Cryptolocker"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label34.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(80, 36)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(141, 24)
        Me.Label34.TabIndex = 16
        Me.Label34.Text = "Anti Ransom"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Lorrevik"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirToolStripMenuItem, Me.Z_LICBARRA, Me.Z_ENCURS})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(160, 70)
        '
        'AbrirToolStripMenuItem
        '
        Me.AbrirToolStripMenuItem.Name = "AbrirToolStripMenuItem"
        Me.AbrirToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AbrirToolStripMenuItem.Text = "Abrir Lorrevik"
        '
        'Z_LICBARRA
        '
        Me.Z_LICBARRA.Name = "Z_LICBARRA"
        Me.Z_LICBARRA.Size = New System.Drawing.Size(159, 22)
        Me.Z_LICBARRA.Text = "-----------------"
        '
        'Z_ENCURS
        '
        Me.Z_ENCURS.Name = "Z_ENCURS"
        Me.Z_ENCURS.Size = New System.Drawing.Size(159, 22)
        Me.Z_ENCURS.Text = " "
        '
        'TimerBackup
        '
        Me.TimerBackup.Interval = 50000
        '
        'TimerInici
        '
        Me.TimerInici.Interval = 20000
        '
        'TimerCrypto
        '
        Me.TimerCrypto.Interval = 50000
        '
        'TimerFirewall
        '
        Me.TimerFirewall.Interval = 50000
        '
        'TimerUpdateInfo
        '
        Me.TimerUpdateInfo.Interval = 10000
        '
        'TimerSystray
        '
        Me.TimerSystray.Enabled = True
        '
        'P_ACTUALIZAPROG
        '
        Me.P_ACTUALIZAPROG.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.P_ACTUALIZAPROG.Image = CType(resources.GetObject("P_ACTUALIZAPROG.Image"), System.Drawing.Image)
        Me.P_ACTUALIZAPROG.Location = New System.Drawing.Point(21, 84)
        Me.P_ACTUALIZAPROG.Name = "P_ACTUALIZAPROG"
        Me.P_ACTUALIZAPROG.Size = New System.Drawing.Size(52, 50)
        Me.P_ACTUALIZAPROG.TabIndex = 110
        Me.P_ACTUALIZAPROG.TabStop = False
        '
        'TimerCanvis
        '
        Me.TimerCanvis.Interval = 600000
        '
        'TimerAlertas
        '
        Me.TimerAlertas.Interval = 50000
        '
        'GroupBoxTools
        '
        Me.GroupBoxTools.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxTools.Controls.Add(Me.Button7)
        Me.GroupBoxTools.Controls.Add(Me.Button6)
        Me.GroupBoxTools.Controls.Add(Me.Button5)
        Me.GroupBoxTools.Controls.Add(Me.Button4)
        Me.GroupBoxTools.Controls.Add(Me.Label84)
        Me.GroupBoxTools.Controls.Add(Me.Label85)
        Me.GroupBoxTools.Controls.Add(Me.Label86)
        Me.GroupBoxTools.Controls.Add(Me.PictureBox8)
        Me.GroupBoxTools.Controls.Add(Me.PictureBox10)
        Me.GroupBoxTools.Controls.Add(Me.Label88)
        Me.GroupBoxTools.Controls.Add(Me.Label89)
        Me.GroupBoxTools.Controls.Add(Me.Label90)
        Me.GroupBoxTools.Font = New System.Drawing.Font("Lucida Sans", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxTools.ForeColor = System.Drawing.Color.White
        Me.GroupBoxTools.Location = New System.Drawing.Point(957, 576)
        Me.GroupBoxTools.Name = "GroupBoxTools"
        Me.GroupBoxTools.Size = New System.Drawing.Size(223, 93)
        Me.GroupBoxTools.TabIndex = 111
        Me.GroupBoxTools.TabStop = False
        Me.GroupBoxTools.Visible = False
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(22, 258)
        Me.Button7.Margin = New System.Windows.Forms.Padding(2)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(383, 35)
        Me.Button7.TabIndex = 150
        Me.Button7.Text = "Crear carpeta modo supervisor"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(22, 186)
        Me.Button6.Margin = New System.Windows.Forms.Padding(2)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(383, 35)
        Me.Button6.TabIndex = 149
        Me.Button6.Text = "Vaciar archivos temporales windows"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(22, 222)
        Me.Button5.Margin = New System.Windows.Forms.Padding(2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(383, 35)
        Me.Button5.TabIndex = 148
        Me.Button5.Text = "Vaciar archivos en cola de la impresora"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(22, 150)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(383, 35)
        Me.Button4.TabIndex = 147
        Me.Button4.Text = "Vaciar documentos usuario"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(714, 22)
        Me.Label84.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(112, 22)
        Me.Label84.TabIndex = 145
        Me.Label84.Text = "Test del pc"
        Me.Label84.Visible = False
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(698, 67)
        Me.Label85.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(101, 22)
        Me.Label85.TabIndex = 126
        Me.Label85.Text = "Guardar y"
        Me.Label85.Visible = False
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(698, 91)
        Me.Label86.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(162, 22)
        Me.Label86.TabIndex = 119
        Me.Label86.Text = "verificar licencia"
        Me.Label86.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(637, 67)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox8.TabIndex = 113
        Me.PictureBox8.TabStop = False
        Me.PictureBox8.Visible = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(22, 23)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox10.TabIndex = 109
        Me.PictureBox10.TabStop = False
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(249, 58)
        Me.Label88.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(157, 22)
        Me.Label88.TabIndex = 75
        Me.Label88.Text = "Esquema de red"
        Me.Label88.Visible = False
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label89.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.White
        Me.Label89.Location = New System.Drawing.Point(82, 60)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(152, 15)
        Me.Label89.TabIndex = 17
        Me.Label89.Text = "Herramientas Lorrevik"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label90.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.White
        Me.Label90.Location = New System.Drawing.Point(80, 36)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(64, 24)
        Me.Label90.TabIndex = 16
        Me.Label90.Text = "Tools"
        '
        'O_TOOLS
        '
        Me.O_TOOLS.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.O_TOOLS.Image = CType(resources.GetObject("O_TOOLS.Image"), System.Drawing.Image)
        Me.O_TOOLS.Location = New System.Drawing.Point(21, 480)
        Me.O_TOOLS.Name = "O_TOOLS"
        Me.O_TOOLS.Size = New System.Drawing.Size(52, 52)
        Me.O_TOOLS.TabIndex = 112
        Me.O_TOOLS.TabStop = False
        Me.O_TOOLS.Visible = False
        '
        'TimerComandos
        '
        Me.TimerComandos.Interval = 10000
        '
        'O_BLOQUEAR
        '
        Me.O_BLOQUEAR.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.O_BLOQUEAR.Image = CType(resources.GetObject("O_BLOQUEAR.Image"), System.Drawing.Image)
        Me.O_BLOQUEAR.Location = New System.Drawing.Point(21, 140)
        Me.O_BLOQUEAR.Name = "O_BLOQUEAR"
        Me.O_BLOQUEAR.Size = New System.Drawing.Size(52, 50)
        Me.O_BLOQUEAR.TabIndex = 114
        Me.O_BLOQUEAR.TabStop = False
        Me.O_BLOQUEAR.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(97, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 24)
        Me.Label1.TabIndex = 153
        Me.Label1.Text = "Backup"
        '
        'O_BACKUP365
        '
        Me.O_BACKUP365.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.O_BACKUP365.Image = CType(resources.GetObject("O_BACKUP365.Image"), System.Drawing.Image)
        Me.O_BACKUP365.Location = New System.Drawing.Point(40, 22)
        Me.O_BACKUP365.Name = "O_BACKUP365"
        Me.O_BACKUP365.Size = New System.Drawing.Size(52, 52)
        Me.O_BACKUP365.TabIndex = 152
        Me.O_BACKUP365.TabStop = False
        '
        'P_BOTONS
        '
        Me.P_BOTONS.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.P_BOTONS.Controls.Add(Me.Label1)
        Me.P_BOTONS.Controls.Add(Me.O_BACKUP365)
        Me.P_BOTONS.Controls.Add(Me.Label4)
        Me.P_BOTONS.Controls.Add(Me.Label11)
        Me.P_BOTONS.Controls.Add(Me.Label12)
        Me.P_BOTONS.Controls.Add(Me.O_LICENSE365)
        Me.P_BOTONS.Controls.Add(Me.Label9)
        Me.P_BOTONS.Controls.Add(Me.Label10)
        Me.P_BOTONS.Controls.Add(Me.O_HARDWARE365)
        Me.P_BOTONS.Controls.Add(Me.Label8)
        Me.P_BOTONS.Controls.Add(Me.Label7)
        Me.P_BOTONS.Controls.Add(Me.O_UPDATE365)
        Me.P_BOTONS.Controls.Add(Me.Label6)
        Me.P_BOTONS.Controls.Add(Me.Label5)
        Me.P_BOTONS.Controls.Add(Me.Label3)
        Me.P_BOTONS.Controls.Add(Me.Label2)
        Me.P_BOTONS.Controls.Add(Me.O_FIREWALL365)
        Me.P_BOTONS.Controls.Add(Me.O_KRYPTO365)
        Me.P_BOTONS.Location = New System.Drawing.Point(88, 408)
        Me.P_BOTONS.Margin = New System.Windows.Forms.Padding(2)
        Me.P_BOTONS.Name = "P_BOTONS"
        Me.P_BOTONS.Size = New System.Drawing.Size(24, 197)
        Me.P_BOTONS.TabIndex = 158
        Me.P_BOTONS.Visible = False
        '
        'P_DESBLOQUEAR
        '
        Me.P_DESBLOQUEAR.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.P_DESBLOQUEAR.Controls.Add(Me.L_DIAGNOSTIC)
        Me.P_DESBLOQUEAR.Controls.Add(Me.Label76)
        Me.P_DESBLOQUEAR.Controls.Add(Me.Label75)
        Me.P_DESBLOQUEAR.Controls.Add(Me.Label74)
        Me.P_DESBLOQUEAR.Controls.Add(Me.Z_DESBLOQUEAR)
        Me.P_DESBLOQUEAR.Controls.Add(Me.O_DESBLOQUEAR)
        Me.P_DESBLOQUEAR.Controls.Add(Me.BTN_DESBLOQUEAR)
        Me.P_DESBLOQUEAR.Location = New System.Drawing.Point(152, 408)
        Me.P_DESBLOQUEAR.Margin = New System.Windows.Forms.Padding(2)
        Me.P_DESBLOQUEAR.Name = "P_DESBLOQUEAR"
        Me.P_DESBLOQUEAR.Size = New System.Drawing.Size(29, 197)
        Me.P_DESBLOQUEAR.TabIndex = 159
        '
        'L_DIAGNOSTIC
        '
        Me.L_DIAGNOSTIC.AutoSize = True
        Me.L_DIAGNOSTIC.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.L_DIAGNOSTIC.Font = New System.Drawing.Font("Lucida Sans", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_DIAGNOSTIC.ForeColor = System.Drawing.Color.White
        Me.L_DIAGNOSTIC.Location = New System.Drawing.Point(105, 85)
        Me.L_DIAGNOSTIC.Name = "L_DIAGNOSTIC"
        Me.L_DIAGNOSTIC.Size = New System.Drawing.Size(690, 33)
        Me.L_DIAGNOSTIC.TabIndex = 161
        Me.L_DIAGNOSTIC.Text = "Diagnósticos en curso. Un momento por favor..."
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label76.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Gray
        Me.Label76.Location = New System.Drawing.Point(143, 176)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(608, 14)
        Me.Label76.TabIndex = 160
        Me.Label76.Text = "Plataforma web - Inventario - Copia de seguridad - Anti-Ransomware - Filtro de tr" & _
    "áfico - Actualización de software"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label75.Font = New System.Drawing.Font("Lucida Sans", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Gray
        Me.Label75.Location = New System.Drawing.Point(328, 119)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(181, 14)
        Me.Label75.TabIndex = 159
        Me.Label75.Text = "*Ver contraseña  - haga clic aqui"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label74.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.White
        Me.Label74.Location = New System.Drawing.Point(116, 156)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(657, 18)
        Me.Label74.TabIndex = 158
        Me.Label74.Text = "Web platform - Inventory - Backup - Anti-Ransomware - Traffic Filter - Update Sof" & _
    "tware"
        '
        'Z_DESBLOQUEAR
        '
        Me.Z_DESBLOQUEAR.Font = New System.Drawing.Font("OCR A Extended", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_DESBLOQUEAR.Location = New System.Drawing.Point(305, 90)
        Me.Z_DESBLOQUEAR.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_DESBLOQUEAR.Name = "Z_DESBLOQUEAR"
        Me.Z_DESBLOQUEAR.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Z_DESBLOQUEAR.Size = New System.Drawing.Size(216, 24)
        Me.Z_DESBLOQUEAR.TabIndex = 156
        '
        'O_DESBLOQUEAR
        '
        Me.O_DESBLOQUEAR.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.O_DESBLOQUEAR.Image = CType(resources.GetObject("O_DESBLOQUEAR.Image"), System.Drawing.Image)
        Me.O_DESBLOQUEAR.Location = New System.Drawing.Point(394, 33)
        Me.O_DESBLOQUEAR.Name = "O_DESBLOQUEAR"
        Me.O_DESBLOQUEAR.Size = New System.Drawing.Size(52, 50)
        Me.O_DESBLOQUEAR.TabIndex = 155
        Me.O_DESBLOQUEAR.TabStop = False
        '
        'BTN_DESBLOQUEAR
        '
        Me.BTN_DESBLOQUEAR.Location = New System.Drawing.Point(525, 90)
        Me.BTN_DESBLOQUEAR.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_DESBLOQUEAR.Name = "BTN_DESBLOQUEAR"
        Me.BTN_DESBLOQUEAR.Size = New System.Drawing.Size(32, 23)
        Me.BTN_DESBLOQUEAR.TabIndex = 157
        Me.BTN_DESBLOQUEAR.Text = "OK"
        Me.BTN_DESBLOQUEAR.UseVisualStyleBackColor = True
        '
        'FormPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(954, 632)
        Me.Controls.Add(Me.P_DESBLOQUEAR)
        Me.Controls.Add(Me.P_BOTONS)
        Me.Controls.Add(Me.Z_VERTION)
        Me.Controls.Add(Me.O_BLOQUEAR)
        Me.Controls.Add(Me.O_TOOLS)
        Me.Controls.Add(Me.GroupBoxTools)
        Me.Controls.Add(Me.P_ACTUALIZAPROG)
        Me.Controls.Add(Me.GroupBoxLicense)
        Me.Controls.Add(Me.GroupBoxKripto)
        Me.Controls.Add(Me.GroupBoxHardware)
        Me.Controls.Add(Me.GroupBoxFirewall)
        Me.Controls.Add(Me.GroupBoxBackup)
        Me.Controls.Add(Me.GroupBoxUpdate)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.PictureInit)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.O_FINAL)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lorrevik"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_FINAL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_KRYPTO365, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_FIREWALL365, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_UPDATE365, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_HARDWARE365, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_LICENSE365, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureInit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxBackup.ResumeLayout(False)
        Me.GroupBoxBackup.PerformLayout()
        CType(Me.O_HACERCOPIAAHORA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_DESTINATION3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_DESTINATION2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_DESTINATION1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_DELETEPATH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_NEWPATH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_SAVECOPY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBoxUpdate.ResumeLayout(False)
        Me.GroupBoxUpdate.PerformLayout()
        CType(Me.DataGridViewProgs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_UPDATE365PROGS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxLicense.ResumeLayout(False)
        Me.GroupBoxLicense.PerformLayout()
        Me.GroupBoxVIP.ResumeLayout(False)
        Me.GroupBoxVIP.PerformLayout()
        CType(Me.O_GUARDARLIC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxHardware.ResumeLayout(False)
        Me.GroupBoxHardware.PerformLayout()
        CType(Me.DataGridViewHardware, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxFirewall.ResumeLayout(False)
        Me.GroupBoxFirewall.PerformLayout()
        CType(Me.Grid_Redes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_ips, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_Hours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxKripto.ResumeLayout(False)
        Me.GroupBoxKripto.PerformLayout()
        CType(Me.O_SAVEKRYPTO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.P_ACTUALIZAPROG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxTools.ResumeLayout(False)
        Me.GroupBoxTools.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_TOOLS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_BLOQUEAR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.O_BACKUP365, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P_BOTONS.ResumeLayout(False)
        Me.P_BOTONS.PerformLayout()
        Me.P_DESBLOQUEAR.ResumeLayout(False)
        Me.P_DESBLOQUEAR.PerformLayout()
        CType(Me.O_DESBLOQUEAR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
