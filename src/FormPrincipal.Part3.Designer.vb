Partial Class FormPrincipal
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Z_VERTION.Name = "Z_VERTION"
        Me.Z_VERTION.Size = New System.Drawing.Size(100, 30)
        Me.Z_VERTION.TabIndex = 160
        Me.Z_VERTION.Text = "v. 1.0"
        Me.Z_VERTION.Visible = False
        '
        'GroupBoxHardware
        '
        Me.GroupBoxHardware.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxHardware.Controls.Add(Me.ListBoxHard2)
        Me.GroupBoxHardware.Controls.Add(Me.L_FICTECNIC)
        Me.GroupBoxHardware.Controls.Add(Me.ListBoxHard)
        Me.GroupBoxHardware.Controls.Add(Me.DataGridViewHardware)
        Me.GroupBoxHardware.Controls.Add(Me.PictureBox6)
        Me.GroupBoxHardware.Controls.Add(Me.Label26)
        Me.GroupBoxHardware.Controls.Add(Me.Label27)
        Me.GroupBoxHardware.Controls.Add(Me.Label31)
        Me.GroupBoxHardware.Font = New System.Drawing.Font("Lucida Sans", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxHardware.ForeColor = System.Drawing.Color.White
        Me.GroupBoxHardware.Location = New System.Drawing.Point(88, 12)
        Me.GroupBoxHardware.Name = "GroupBoxHardware"
        Me.GroupBoxHardware.Size = New System.Drawing.Size(856, 590)
        Me.GroupBoxHardware.TabIndex = 35
        Me.GroupBoxHardware.TabStop = False
        Me.GroupBoxHardware.Visible = False
        '
        'ListBoxHard2
        '
        Me.ListBoxHard2.FormattingEnabled = True
        Me.ListBoxHard2.Location = New System.Drawing.Point(210, 578)
        Me.ListBoxHard2.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBoxHard2.Name = "ListBoxHard2"
        Me.ListBoxHard2.Size = New System.Drawing.Size(184, 4)
        Me.ListBoxHard2.TabIndex = 114
        Me.ListBoxHard2.Visible = False
        '
        'L_FICTECNIC
        '
        Me.L_FICTECNIC.AutoSize = True
        Me.L_FICTECNIC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.L_FICTECNIC.Font = New System.Drawing.Font("Lucida Sans", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_FICTECNIC.Location = New System.Drawing.Point(680, 110)
        Me.L_FICTECNIC.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.L_FICTECNIC.Name = "L_FICTECNIC"
        Me.L_FICTECNIC.Size = New System.Drawing.Size(140, 22)
        Me.L_FICTECNIC.TabIndex = 113
        Me.L_FICTECNIC.Text = "Ficha técnica"
        '
        'ListBoxHard
        '
        Me.ListBoxHard.FormattingEnabled = True
        Me.ListBoxHard.Location = New System.Drawing.Point(22, 578)
        Me.ListBoxHard.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBoxHard.Name = "ListBoxHard"
        Me.ListBoxHard.Size = New System.Drawing.Size(184, 4)
        Me.ListBoxHard.TabIndex = 111
        Me.ListBoxHard.Visible = False
        '
        'DataGridViewHardware
        '
        Me.DataGridViewHardware.AllowUserToAddRows = False
        Me.DataGridViewHardware.AllowUserToDeleteRows = False
        Me.DataGridViewHardware.AllowUserToResizeRows = False
        Me.DataGridViewHardware.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DataGridViewHardware.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewHardware.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn4, Me.CODIGOTXT, Me.INFOWEB})
        Me.DataGridViewHardware.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewHardware.ForeColor = System.Drawing.Color.Black
        Me.DataGridViewHardware.Location = New System.Drawing.Point(22, 145)
        Me.DataGridViewHardware.Name = "DataGridViewHardware"
        Me.DataGridViewHardware.ReadOnly = True
        Me.DataGridViewHardware.RowHeadersVisible = False
        Me.DataGridViewHardware.Size = New System.Drawing.Size(808, 427)
        Me.DataGridViewHardware.TabIndex = 112
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Elemento"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 230
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Valor"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 540
        '
        'CODIGOTXT
        '
        Me.CODIGOTXT.HeaderText = "Código"
        Me.CODIGOTXT.Name = "CODIGOTXT"
        Me.CODIGOTXT.ReadOnly = True
        Me.CODIGOTXT.Visible = False
        '
        'INFOWEB
        '
        Me.INFOWEB.HeaderText = "InfoWeb"
        Me.INFOWEB.Name = "INFOWEB"
        Me.INFOWEB.ReadOnly = True
        Me.INFOWEB.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox6.Location = New System.Drawing.Point(22, 23)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox6.TabIndex = 109
        Me.PictureBox6.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(18, 110)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(284, 22)
        Me.Label26.TabIndex = 75
        Me.Label26.Text = "Especificaciones del equipo"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label27.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(82, 60)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(126, 15)
        Me.Label27.TabIndex = 17
        Me.Label27.Text = "Inventario del PC"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(80, 36)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(108, 24)
        Me.Label31.TabIndex = 16
        Me.Label31.Text = "Hardware"
        '
        'GroupBoxFirewall
        '
        Me.GroupBoxFirewall.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxFirewall.Controls.Add(Me.L_RHOR00)
        Me.GroupBoxFirewall.Controls.Add(Me.L_RDAT00)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_MYMACADDRESSWeb)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_MYMACADDRESS)
        Me.GroupBoxFirewall.Controls.Add(Me.Label44)
        Me.GroupBoxFirewall.Controls.Add(Me.Grid_Redes)
        Me.GroupBoxFirewall.Controls.Add(Me.C_RANGO)
        Me.GroupBoxFirewall.Controls.Add(Me.ListBoxIPMask)
        Me.GroupBoxFirewall.Controls.Add(Me.Grid_ips)
        Me.GroupBoxFirewall.Controls.Add(Me.Label73)
        Me.GroupBoxFirewall.Controls.Add(Me.O_CHECKIPS)
        Me.GroupBoxFirewall.Controls.Add(Me.ListBoxIP)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_MIIP)
        Me.GroupBoxFirewall.Controls.Add(Me.List_persoWeb)
        Me.GroupBoxFirewall.Controls.Add(Me.C_TIPOWeb)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_DNS2Web)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_DNS1Web)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_GATEWAYWeb)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_MASKWeb)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_IPWeb)
        Me.GroupBoxFirewall.Controls.Add(Me.C_NETWORKSWeb)
        Me.GroupBoxFirewall.Controls.Add(Me.BTN_ADDWEBEXCLUDED)
        Me.GroupBoxFirewall.Controls.Add(Me.Grid_Hours)
        Me.GroupBoxFirewall.Controls.Add(Me.Label52)
        Me.GroupBoxFirewall.Controls.Add(Me.List_perso)
        Me.GroupBoxFirewall.Controls.Add(Me.ComboBox1)
        Me.GroupBoxFirewall.Controls.Add(Me.L_INFOLEVELS)
        Me.GroupBoxFirewall.Controls.Add(Me.C_TIPO)
        Me.GroupBoxFirewall.Controls.Add(Me.Label46)
        Me.GroupBoxFirewall.Controls.Add(Me.Label47)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_DNS2)
        Me.GroupBoxFirewall.Controls.Add(Me.Label48)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_DNS1)
        Me.GroupBoxFirewall.Controls.Add(Me.Label49)
        Me.GroupBoxFirewall.Controls.Add(Me.Label50)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_GATEWAY)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_MASK)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_IP)
        Me.GroupBoxFirewall.Controls.Add(Me.Label51)
        Me.GroupBoxFirewall.Controls.Add(Me.L_IPCONFIG)
        Me.GroupBoxFirewall.Controls.Add(Me.C_NETWORKS)
        Me.GroupBoxFirewall.Controls.Add(Me.B_OK)
        Me.GroupBoxFirewall.Controls.Add(Me.BTN_ACTIVE9)
        Me.GroupBoxFirewall.Controls.Add(Me.BTN_ACTIVE8)
        Me.GroupBoxFirewall.Controls.Add(Me.BTN_ACTIVE7)
        Me.GroupBoxFirewall.Controls.Add(Me.BTN_ACTIVE6)
        Me.GroupBoxFirewall.Controls.Add(Me.BTN_ACTIVE5)
        Me.GroupBoxFirewall.Controls.Add(Me.BTN_ACTIVE4)
        Me.GroupBoxFirewall.Controls.Add(Me.BTN_ACTIVE3)
        Me.GroupBoxFirewall.Controls.Add(Me.BTN_ACTIVE2)
        Me.GroupBoxFirewall.Controls.Add(Me.BTN_ACTIVE1)
        Me.GroupBoxFirewall.Controls.Add(Me.BTN_ACTIVE0)
        Me.GroupBoxFirewall.Controls.Add(Me.Label22)
        Me.GroupBoxFirewall.Controls.Add(Me.Label43)
        Me.GroupBoxFirewall.Controls.Add(Me.B_OK0)
        Me.GroupBoxFirewall.Controls.Add(Me.B_OK8)
        Me.GroupBoxFirewall.Controls.Add(Me.B_OK7)
        Me.GroupBoxFirewall.Controls.Add(Me.B_OK6)
        Me.GroupBoxFirewall.Controls.Add(Me.B_OK5)
        Me.GroupBoxFirewall.Controls.Add(Me.B_OK4)
        Me.GroupBoxFirewall.Controls.Add(Me.B_OK1)
        Me.GroupBoxFirewall.Controls.Add(Me.B_OK2)
        Me.GroupBoxFirewall.Controls.Add(Me.B_OK3)
        Me.GroupBoxFirewall.Controls.Add(Me.B_OK9)
        Me.GroupBoxFirewall.Controls.Add(Me.ListBoxFire)
        Me.GroupBoxFirewall.Controls.Add(Me.PictureBox9)
        Me.GroupBoxFirewall.Controls.Add(Me.Z_MYMAC)
        Me.GroupBoxFirewall.Controls.Add(Me.Label42)
        Me.GroupBoxFirewall.Controls.Add(Me.PictureBox4)
        Me.GroupBoxFirewall.Controls.Add(Me.Label24)
        Me.GroupBoxFirewall.Controls.Add(Me.Label25)
        Me.GroupBoxFirewall.Font = New System.Drawing.Font("Lucida Sans", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxFirewall.ForeColor = System.Drawing.Color.White
        Me.GroupBoxFirewall.Location = New System.Drawing.Point(88, 12)
        Me.GroupBoxFirewall.Name = "GroupBoxFirewall"
        Me.GroupBoxFirewall.Size = New System.Drawing.Size(856, 590)
        Me.GroupBoxFirewall.TabIndex = 36
        Me.GroupBoxFirewall.TabStop = False
        Me.GroupBoxFirewall.Visible = False
        '
        'L_RHOR00
        '
        Me.L_RHOR00.AutoSize = True
        Me.L_RHOR00.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_RHOR00.Location = New System.Drawing.Point(330, 516)
        Me.L_RHOR00.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.L_RHOR00.Name = "L_RHOR00"
        Me.L_RHOR00.Size = New System.Drawing.Size(0, 15)
        Me.L_RHOR00.TabIndex = 121
        Me.L_RHOR00.Text = ""
        '
        'L_RDAT00
        '
        Me.L_RDAT00.AutoSize = True
        Me.L_RDAT00.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_RDAT00.Location = New System.Drawing.Point(230, 516)
        Me.L_RDAT00.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.L_RDAT00.Name = "L_RDAT00"
        Me.L_RDAT00.Size = New System.Drawing.Size(0, 15)
        Me.L_RDAT00.TabIndex = 122
        Me.L_RDAT00.Text = ""
        '
        'Z_MYMACADDRESSWeb
        '
        Me.Z_MYMACADDRESSWeb.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_MYMACADDRESSWeb.Location = New System.Drawing.Point(18, 565)
        Me.Z_MYMACADDRESSWeb.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_MYMACADDRESSWeb.Name = "Z_MYMACADDRESSWeb"
        Me.Z_MYMACADDRESSWeb.Size = New System.Drawing.Size(100, 22)
        Me.Z_MYMACADDRESSWeb.TabIndex = 123
        Me.Z_MYMACADDRESSWeb.Visible = False
        '
        'Z_MYMACADDRESS
        '
        Me.Z_MYMACADDRESS.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_MYMACADDRESS.Location = New System.Drawing.Point(580, 146)
        Me.Z_MYMACADDRESS.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_MYMACADDRESS.Name = "Z_MYMACADDRESS"
        Me.Z_MYMACADDRESS.Size = New System.Drawing.Size(180, 22)
        Me.Z_MYMACADDRESS.TabIndex = 124
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(475, 150)
        Me.Label44.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(35, 15)
        Me.Label44.TabIndex = 125
        Me.Label44.Text = "MAC"
        '
        'Grid_Redes
        '
        Me.Grid_Redes.AllowUserToAddRows = False
        Me.Grid_Redes.AllowUserToDeleteRows = False
        Me.Grid_Redes.AllowUserToResizeRows = False
        Me.Grid_Redes.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Grid_Redes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_Redes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GR_NOMBRE, Me.GR_ESTADO, Me.GR_ADAPTADOR, Me.GR_DHCP, Me.GR_IP, Me.GR_MASCARA, Me.GR_PUERTA, Me.GR_DNS1, Me.GR_DNS2, Me.GR_MAC})
        Me.Grid_Redes.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid_Redes.ForeColor = System.Drawing.Color.Black
        Me.Grid_Redes.Location = New System.Drawing.Point(18, 180)
        Me.Grid_Redes.Name = "Grid_Redes"
        Me.Grid_Redes.ReadOnly = True
        Me.Grid_Redes.RowHeadersVisible = False
        Me.Grid_Redes.Size = New System.Drawing.Size(590, 320)
        Me.Grid_Redes.TabIndex = 126
        Me.Grid_Redes.Visible = False
        '
        'GR_NOMBRE
        '
        Me.GR_NOMBRE.HeaderText = "Red"
        Me.GR_NOMBRE.Name = "GR_NOMBRE"
        Me.GR_NOMBRE.Width = 140
        '
        'GR_ESTADO
        '
        Me.GR_ESTADO.HeaderText = "Estado"
        Me.GR_ESTADO.Name = "GR_ESTADO"
        Me.GR_ESTADO.Width = 60
        '
        'GR_ADAPTADOR
        '
        Me.GR_ADAPTADOR.HeaderText = "Adaptador"
        Me.GR_ADAPTADOR.Name = "GR_ADAPTADOR"
        Me.GR_ADAPTADOR.Width = 200
        '
        'GR_DHCP
        '
        Me.GR_DHCP.HeaderText = "DHCP"
        Me.GR_DHCP.Name = "GR_DHCP"
        Me.GR_DHCP.Width = 50
        '
        'GR_IP
        '
        Me.GR_IP.HeaderText = "IP"
        Me.GR_IP.Name = "GR_IP"
        Me.GR_IP.Width = 110
        '
        'GR_MASCARA
        '
        Me.GR_MASCARA.HeaderText = "Máscara"
        Me.GR_MASCARA.Name = "GR_MASCARA"
        Me.GR_MASCARA.Width = 110
        '
        'GR_PUERTA
        '
        Me.GR_PUERTA.HeaderText = "Puerta enlace"
        Me.GR_PUERTA.Name = "GR_PUERTA"
        Me.GR_PUERTA.Width = 110
        '
        'GR_DNS1
        '
        Me.GR_DNS1.HeaderText = "DNS 1"
        Me.GR_DNS1.Name = "GR_DNS1"
        Me.GR_DNS1.Width = 110
        '
        'GR_DNS2
        '
        Me.GR_DNS2.HeaderText = "DNS 2"
        Me.GR_DNS2.Name = "GR_DNS2"
        Me.GR_DNS2.Width = 110
        '
        'GR_MAC
        '
        Me.GR_MAC.HeaderText = "MAC"
        Me.GR_MAC.Name = "GR_MAC"
        Me.GR_MAC.Width = 130
        '
        'C_RANGO
        '
        Me.C_RANGO.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C_RANGO.FormattingEnabled = True
        Me.C_RANGO.Location = New System.Drawing.Point(130, 512)
        Me.C_RANGO.Margin = New System.Windows.Forms.Padding(2)
        Me.C_RANGO.Name = "C_RANGO"
        Me.C_RANGO.Size = New System.Drawing.Size(60, 24)
        Me.C_RANGO.TabIndex = 127
        '
        'ListBoxIPMask
        '
        Me.ListBoxIPMask.FormattingEnabled = True
        Me.ListBoxIPMask.Location = New System.Drawing.Point(18, 580)
        Me.ListBoxIPMask.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBoxIPMask.Name = "ListBoxIPMask"
        Me.ListBoxIPMask.Size = New System.Drawing.Size(184, 4)
        Me.ListBoxIPMask.TabIndex = 128
        Me.ListBoxIPMask.Visible = False
        '
        'Grid_ips
        '
        Me.Grid_ips.AllowUserToAddRows = False
        Me.Grid_ips.AllowUserToDeleteRows = False
        Me.Grid_ips.AllowUserToResizeRows = False
        Me.Grid_ips.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Grid_ips.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_ips.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.Column6})
        Me.Grid_ips.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid_ips.ForeColor = System.Drawing.Color.Black
        Me.Grid_ips.Location = New System.Drawing.Point(18, 180)
        Me.Grid_ips.Name = "Grid_ips"
        Me.Grid_ips.ReadOnly = True
        Me.Grid_ips.RowHeadersVisible = False
        Me.Grid_ips.Size = New System.Drawing.Size(590, 320)
        Me.Grid_ips.TabIndex = 129
        Me.Grid_ips.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "IP"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 120
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Nombre"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 160
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "MAC"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 140
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Puertos"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'Column6
        '
        Me.Column6.HeaderText = "Estado"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 60
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(40, 516)
        Me.Label73.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(68, 15)
        Me.Label73.TabIndex = 130
        Me.Label73.Text = "Scan IP's"
        '
        'O_CHECKIPS
        '
        Me.O_CHECKIPS.AutoSize = True
        Me.O_CHECKIPS.Location = New System.Drawing.Point(22, 517)
        Me.O_CHECKIPS.Margin = New System.Windows.Forms.Padding(2)
        Me.O_CHECKIPS.Name = "O_CHECKIPS"
        Me.O_CHECKIPS.Size = New System.Drawing.Size(15, 14)
        Me.O_CHECKIPS.TabIndex = 131
        Me.O_CHECKIPS.UseVisualStyleBackColor = True
        '
        'ListBoxIP
        '
        Me.ListBoxIP.FormattingEnabled = True
        Me.ListBoxIP.Location = New System.Drawing.Point(210, 580)
        Me.ListBoxIP.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBoxIP.Name = "ListBoxIP"
        Me.ListBoxIP.Size = New System.Drawing.Size(184, 4)
        Me.ListBoxIP.TabIndex = 132
        Me.ListBoxIP.Visible = False
        '
        'Z_MIIP
        '
        Me.Z_MIIP.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_MIIP.Location = New System.Drawing.Point(128, 565)
        Me.Z_MIIP.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_MIIP.Name = "Z_MIIP"
        Me.Z_MIIP.Size = New System.Drawing.Size(100, 22)
        Me.Z_MIIP.TabIndex = 133
        Me.Z_MIIP.Visible = False
        '
        'List_persoWeb
        '
        Me.List_persoWeb.FormattingEnabled = True
        Me.List_persoWeb.Location = New System.Drawing.Point(402, 580)
        Me.List_persoWeb.Margin = New System.Windows.Forms.Padding(2)
        Me.List_persoWeb.Name = "List_persoWeb"
        Me.List_persoWeb.Size = New System.Drawing.Size(184, 4)
        Me.List_persoWeb.TabIndex = 134
        Me.List_persoWeb.Visible = False
        '
        'C_TIPOWeb
        '
        Me.C_TIPOWeb.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C_TIPOWeb.FormattingEnabled = True
        Me.C_TIPOWeb.Location = New System.Drawing.Point(238, 540)
        Me.C_TIPOWeb.Margin = New System.Windows.Forms.Padding(2)
        Me.C_TIPOWeb.Name = "C_TIPOWeb"
        Me.C_TIPOWeb.Size = New System.Drawing.Size(100, 24)
        Me.C_TIPOWeb.TabIndex = 135
        Me.C_TIPOWeb.Visible = False
        '
        'Z_DNS2Web
        '
        Me.Z_DNS2Web.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_DNS2Web.Location = New System.Drawing.Point(238, 565)
        Me.Z_DNS2Web.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_DNS2Web.Name = "Z_DNS2Web"
        Me.Z_DNS2Web.Size = New System.Drawing.Size(100, 22)
        Me.Z_DNS2Web.TabIndex = 136
        Me.Z_DNS2Web.Visible = False
        '
        'Z_DNS1Web
        '
        Me.Z_DNS1Web.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_DNS1Web.Location = New System.Drawing.Point(348, 565)
        Me.Z_DNS1Web.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_DNS1Web.Name = "Z_DNS1Web"
        Me.Z_DNS1Web.Size = New System.Drawing.Size(100, 22)
        Me.Z_DNS1Web.TabIndex = 137
        Me.Z_DNS1Web.Visible = False
        '
        'Z_GATEWAYWeb
        '
        Me.Z_GATEWAYWeb.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_GATEWAYWeb.Location = New System.Drawing.Point(458, 565)
        Me.Z_GATEWAYWeb.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_GATEWAYWeb.Name = "Z_GATEWAYWeb"
        Me.Z_GATEWAYWeb.Size = New System.Drawing.Size(100, 22)
        Me.Z_GATEWAYWeb.TabIndex = 138
        Me.Z_GATEWAYWeb.Visible = False
        '
        'Z_MASKWeb
        '
        Me.Z_MASKWeb.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_MASKWeb.Location = New System.Drawing.Point(458, 540)
        Me.Z_MASKWeb.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_MASKWeb.Name = "Z_MASKWeb"
        Me.Z_MASKWeb.Size = New System.Drawing.Size(100, 22)
        Me.Z_MASKWeb.TabIndex = 139
        Me.Z_MASKWeb.Visible = False
        '
        'Z_IPWeb
        '
        Me.Z_IPWeb.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_IPWeb.Location = New System.Drawing.Point(348, 540)
        Me.Z_IPWeb.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_IPWeb.Name = "Z_IPWeb"
        Me.Z_IPWeb.Size = New System.Drawing.Size(100, 22)
        Me.Z_IPWeb.TabIndex = 140
        Me.Z_IPWeb.Visible = False
        '
        'C_NETWORKSWeb
        '
        Me.C_NETWORKSWeb.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C_NETWORKSWeb.FormattingEnabled = True
        Me.C_NETWORKSWeb.Location = New System.Drawing.Point(128, 540)
        Me.C_NETWORKSWeb.Margin = New System.Windows.Forms.Padding(2)
        Me.C_NETWORKSWeb.Name = "C_NETWORKSWeb"
        Me.C_NETWORKSWeb.Size = New System.Drawing.Size(100, 24)
        Me.C_NETWORKSWeb.TabIndex = 141
        Me.C_NETWORKSWeb.Visible = False
        '
        'BTN_ADDWEBEXCLUDED
        '
        Me.BTN_ADDWEBEXCLUDED.AutoSize = True
        Me.BTN_ADDWEBEXCLUDED.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTN_ADDWEBEXCLUDED.Font = New System.Drawing.Font("Lucida Sans", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_ADDWEBEXCLUDED.Location = New System.Drawing.Point(812, 355)
        Me.BTN_ADDWEBEXCLUDED.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.BTN_ADDWEBEXCLUDED.Name = "BTN_ADDWEBEXCLUDED"
        Me.BTN_ADDWEBEXCLUDED.Size = New System.Drawing.Size(27, 27)
        Me.BTN_ADDWEBEXCLUDED.TabIndex = 142
        Me.BTN_ADDWEBEXCLUDED.Text = "+"
        '
        'Grid_Hours
        '
        Me.Grid_Hours.AllowUserToAddRows = False
        Me.Grid_Hours.AllowUserToDeleteRows = False
        Me.Grid_Hours.AllowUserToResizeRows = False
        Me.Grid_Hours.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Grid_Hours.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_Hours.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.COL_Hour, Me.COL_Monday, Me.COL_Tuesday, Me.COL_Wednesday, Me.COL_Thursday, Me.COL_Friday, Me.COL_Saturday, Me.COL_Sunday})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid_Hours.DefaultCellStyle = DataGridViewCellStyle2
        Me.Grid_Hours.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid_Hours.ForeColor = System.Drawing.Color.Black
        Me.Grid_Hours.Location = New System.Drawing.Point(18, 180)
        Me.Grid_Hours.Name = "Grid_Hours"
        Me.Grid_Hours.RowHeadersVisible = False
        Me.Grid_Hours.Size = New System.Drawing.Size(590, 320)
        Me.Grid_Hours.TabIndex = 143
        '
        'COL_Hour
        '
        Me.COL_Hour.HeaderText = "Hora"
        Me.COL_Hour.Name = "COL_Hour"
        Me.COL_Hour.ReadOnly = True
        Me.COL_Hour.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.COL_Hour.Width = 60
        '
        'COL_Monday
        '
        Me.COL_Monday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.COL_Monday.HeaderText = "Lunes"
        Me.COL_Monday.Name = "COL_Monday"
        Me.COL_Monday.Width = 70
        '
        'COL_Tuesday
        '
        Me.COL_Tuesday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.COL_Tuesday.HeaderText = "Martes"
        Me.COL_Tuesday.Name = "COL_Tuesday"
        Me.COL_Tuesday.Width = 70
        '
        'COL_Wednesday
        '
        Me.COL_Wednesday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.COL_Wednesday.HeaderText = "Miércoles"
        Me.COL_Wednesday.Name = "COL_Wednesday"
        Me.COL_Wednesday.Width = 70
        '
        'COL_Thursday
        '
        Me.COL_Thursday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.COL_Thursday.HeaderText = "Jueves"
        Me.COL_Thursday.Name = "COL_Thursday"
        Me.COL_Thursday.Width = 70
        '
        'COL_Friday
        '
        Me.COL_Friday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.COL_Friday.HeaderText = "Viernes"
        Me.COL_Friday.Name = "COL_Friday"
        Me.COL_Friday.Width = 70
        '
        'COL_Saturday
        '
        Me.COL_Saturday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.COL_Saturday.HeaderText = "Sábado"
        Me.COL_Saturday.Name = "COL_Saturday"
        Me.COL_Saturday.Width = 70
        '
        'COL_Sunday
        '
        Me.COL_Sunday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.COL_Sunday.HeaderText = "Domingo"
        Me.COL_Sunday.Name = "COL_Sunday"
        Me.COL_Sunday.Width = 70
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(618, 360)
        Me.Label52.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(107, 15)
        Me.Label52.TabIndex = 144
        Me.Label52.Text = "Webs excluidas"
        '
        'List_perso
        '
        Me.List_perso.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List_perso.FormattingEnabled = True
        Me.List_perso.HorizontalScrollbar = True
        Me.List_perso.Location = New System.Drawing.Point(620, 382)
        Me.List_perso.Margin = New System.Windows.Forms.Padding(2)
        Me.List_perso.Name = "List_perso"
        Me.List_perso.Size = New System.Drawing.Size(220, 108)
        Me.List_perso.TabIndex = 145
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(568, 540)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(100, 24)
        Me.ComboBox1.TabIndex = 146
        Me.ComboBox1.Visible = False
        '
        'L_INFOLEVELS
        '
        Me.L_INFOLEVELS.AutoSize = True
        Me.L_INFOLEVELS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.L_INFOLEVELS.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_INFOLEVELS.Location = New System.Drawing.Point(765, 182)
        Me.L_INFOLEVELS.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.L_INFOLEVELS.Name = "L_INFOLEVELS"
        Me.L_INFOLEVELS.Size = New System.Drawing.Size(45, 15)
        Me.L_INFOLEVELS.TabIndex = 147
        Me.L_INFOLEVELS.Text = "(info)"
        '
        'C_TIPO
        '
        Me.C_TIPO.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C_TIPO.FormattingEnabled = True
        Me.C_TIPO.Location = New System.Drawing.Point(510, 86)
        Me.C_TIPO.Margin = New System.Windows.Forms.Padding(2)
        Me.C_TIPO.Name = "C_TIPO"
        Me.C_TIPO.Size = New System.Drawing.Size(120, 24)
        Me.C_TIPO.TabIndex = 148
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(465, 90)
        Me.Label46.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(35, 15)
        Me.Label46.TabIndex = 149
        Me.Label46.Text = "Tipo"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(265, 150)
        Me.Label47.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(45, 15)
        Me.Label47.TabIndex = 150
        Me.Label47.Text = "DNS 2"
        '
        'Z_DNS2
        '
        Me.Z_DNS2.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_DNS2.Location = New System.Drawing.Point(330, 146)
        Me.Z_DNS2.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_DNS2.Name = "Z_DNS2"
        Me.Z_DNS2.Size = New System.Drawing.Size(130, 22)
        Me.Z_DNS2.TabIndex = 151
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(18, 150)
        Me.Label48.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(45, 15)
        Me.Label48.TabIndex = 152
        Me.Label48.Text = "DNS 1"
        '
        'Z_DNS1
        '
        Me.Z_DNS1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_DNS1.Location = New System.Drawing.Point(120, 146)
        Me.Z_DNS1.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_DNS1.Name = "Z_DNS1"
        Me.Z_DNS1.Size = New System.Drawing.Size(130, 22)
        Me.Z_DNS1.TabIndex = 153
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(475, 120)
        Me.Label49.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(97, 15)
        Me.Label49.TabIndex = 154
        Me.Label49.Text = "Puerta enlace"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(265, 120)
        Me.Label50.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(58, 15)
        Me.Label50.TabIndex = 155
        Me.Label50.Text = "Máscara"
        '
        'Z_GATEWAY
        '
        Me.Z_GATEWAY.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_GATEWAY.Location = New System.Drawing.Point(580, 116)
        Me.Z_GATEWAY.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_GATEWAY.Name = "Z_GATEWAY"
        Me.Z_GATEWAY.Size = New System.Drawing.Size(130, 22)
        Me.Z_GATEWAY.TabIndex = 156
        '
        'Z_MASK
        '
        Me.Z_MASK.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_MASK.Location = New System.Drawing.Point(330, 116)
        Me.Z_MASK.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_MASK.Name = "Z_MASK"
        Me.Z_MASK.Size = New System.Drawing.Size(130, 22)
        Me.Z_MASK.TabIndex = 157
        '
        'Z_IP
        '
        Me.Z_IP.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_IP.Location = New System.Drawing.Point(120, 116)
        Me.Z_IP.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_IP.Name = "Z_IP"
        Me.Z_IP.Size = New System.Drawing.Size(130, 22)
        Me.Z_IP.TabIndex = 158
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(18, 120)
        Me.Label51.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(19, 15)
        Me.Label51.TabIndex = 159
        Me.Label51.Text = "IP"
        '
        'L_IPCONFIG
        '
        Me.L_IPCONFIG.AutoSize = True
        Me.L_IPCONFIG.Cursor = System.Windows.Forms.Cursors.Hand
        Me.L_IPCONFIG.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_IPCONFIG.Location = New System.Drawing.Point(18, 90)
        Me.L_IPCONFIG.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.L_IPCONFIG.Name = "L_IPCONFIG"
        Me.L_IPCONFIG.Size = New System.Drawing.Size(94, 15)
        Me.L_IPCONFIG.TabIndex = 160
        Me.L_IPCONFIG.Text = "Red (detalle)"
        '
        'C_NETWORKS
        '
        Me.C_NETWORKS.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C_NETWORKS.FormattingEnabled = True
        Me.C_NETWORKS.Location = New System.Drawing.Point(120, 86)
        Me.C_NETWORKS.Margin = New System.Windows.Forms.Padding(2)
        Me.C_NETWORKS.Name = "C_NETWORKS"
        Me.C_NETWORKS.Size = New System.Drawing.Size(330, 24)
        Me.C_NETWORKS.TabIndex = 161
        '
        'B_OK
        '
        Me.B_OK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.B_OK.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_OK.ForeColor = System.Drawing.Color.Black
        Me.B_OK.Location = New System.Drawing.Point(730, 332)
        Me.B_OK.Margin = New System.Windows.Forms.Padding(2)
        Me.B_OK.Name = "B_OK"
        Me.B_OK.Size = New System.Drawing.Size(80, 22)
        Me.B_OK.TabIndex = 162
        Me.B_OK.UseVisualStyleBackColor = False
        '
        'BTN_ACTIVE9
        '
        Me.BTN_ACTIVE9.AutoSize = True
        Me.BTN_ACTIVE9.Location = New System.Drawing.Point(814, 310)
        Me.BTN_ACTIVE9.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_ACTIVE9.Name = "BTN_ACTIVE9"
        Me.BTN_ACTIVE9.Size = New System.Drawing.Size(15, 14)
        Me.BTN_ACTIVE9.TabIndex = 163
        Me.BTN_ACTIVE9.UseVisualStyleBackColor = True
        '
        'BTN_ACTIVE8
        '
        Me.BTN_ACTIVE8.AutoSize = True
        Me.BTN_ACTIVE8.Location = New System.Drawing.Point(814, 284)
        Me.BTN_ACTIVE8.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_ACTIVE8.Name = "BTN_ACTIVE8"
        Me.BTN_ACTIVE8.Size = New System.Drawing.Size(15, 14)
        Me.BTN_ACTIVE8.TabIndex = 164
        Me.BTN_ACTIVE8.UseVisualStyleBackColor = True
        '
        'BTN_ACTIVE7
        '
        Me.BTN_ACTIVE7.AutoSize = True
        Me.BTN_ACTIVE7.Location = New System.Drawing.Point(814, 258)
        Me.BTN_ACTIVE7.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_ACTIVE7.Name = "BTN_ACTIVE7"
        Me.BTN_ACTIVE7.Size = New System.Drawing.Size(15, 14)
        Me.BTN_ACTIVE7.TabIndex = 165
        Me.BTN_ACTIVE7.UseVisualStyleBackColor = True
        '
        'BTN_ACTIVE6
        '
        Me.BTN_ACTIVE6.AutoSize = True
        Me.BTN_ACTIVE6.Location = New System.Drawing.Point(814, 232)
        Me.BTN_ACTIVE6.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_ACTIVE6.Name = "BTN_ACTIVE6"
        Me.BTN_ACTIVE6.Size = New System.Drawing.Size(15, 14)
        Me.BTN_ACTIVE6.TabIndex = 166
        Me.BTN_ACTIVE6.UseVisualStyleBackColor = True
        '
        'BTN_ACTIVE5
        '
        Me.BTN_ACTIVE5.AutoSize = True
        Me.BTN_ACTIVE5.Location = New System.Drawing.Point(814, 206)
        Me.BTN_ACTIVE5.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_ACTIVE5.Name = "BTN_ACTIVE5"
        Me.BTN_ACTIVE5.Size = New System.Drawing.Size(15, 14)
        Me.BTN_ACTIVE5.TabIndex = 167
        Me.BTN_ACTIVE5.UseVisualStyleBackColor = True
        '
        'BTN_ACTIVE4
        '
        Me.BTN_ACTIVE4.AutoSize = True
        Me.BTN_ACTIVE4.Location = New System.Drawing.Point(704, 310)
        Me.BTN_ACTIVE4.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_ACTIVE4.Name = "BTN_ACTIVE4"
        Me.BTN_ACTIVE4.Size = New System.Drawing.Size(15, 14)
        Me.BTN_ACTIVE4.TabIndex = 168
        Me.BTN_ACTIVE4.UseVisualStyleBackColor = True
        '
        'BTN_ACTIVE3
        '
        Me.BTN_ACTIVE3.AutoSize = True
        Me.BTN_ACTIVE3.Location = New System.Drawing.Point(704, 284)
        Me.BTN_ACTIVE3.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_ACTIVE3.Name = "BTN_ACTIVE3"
        Me.BTN_ACTIVE3.Size = New System.Drawing.Size(15, 14)
        Me.BTN_ACTIVE3.TabIndex = 169
        Me.BTN_ACTIVE3.UseVisualStyleBackColor = True
        '
        'BTN_ACTIVE2
        '
        Me.BTN_ACTIVE2.AutoSize = True
        Me.BTN_ACTIVE2.Location = New System.Drawing.Point(704, 258)
        Me.BTN_ACTIVE2.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_ACTIVE2.Name = "BTN_ACTIVE2"
        Me.BTN_ACTIVE2.Size = New System.Drawing.Size(15, 14)
        Me.BTN_ACTIVE2.TabIndex = 170
        Me.BTN_ACTIVE2.UseVisualStyleBackColor = True
        '
        'BTN_ACTIVE1
        '
        Me.BTN_ACTIVE1.AutoSize = True
        Me.BTN_ACTIVE1.Location = New System.Drawing.Point(704, 232)
        Me.BTN_ACTIVE1.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_ACTIVE1.Name = "BTN_ACTIVE1"
        Me.BTN_ACTIVE1.Size = New System.Drawing.Size(15, 14)
        Me.BTN_ACTIVE1.TabIndex = 171
        Me.BTN_ACTIVE1.UseVisualStyleBackColor = True
        '
        'BTN_ACTIVE0
        '
        Me.BTN_ACTIVE0.AutoSize = True
        Me.BTN_ACTIVE0.Location = New System.Drawing.Point(704, 206)
        Me.BTN_ACTIVE0.Margin = New System.Windows.Forms.Padding(2)
        Me.BTN_ACTIVE0.Name = "BTN_ACTIVE0"
        Me.BTN_ACTIVE0.Size = New System.Drawing.Size(15, 14)
        Me.BTN_ACTIVE0.TabIndex = 172
        Me.BTN_ACTIVE0.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(618, 182)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(128, 15)
        Me.Label22.TabIndex = 173
        Me.Label22.Text = "Niveles de acceso"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(618, 336)
        Me.Label43.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(87, 15)
        Me.Label43.TabIndex = 174
        Me.Label43.Text = "Color actual"
        '
        'B_OK0
        '
        Me.B_OK0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.B_OK0.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_OK0.ForeColor = System.Drawing.Color.White
        Me.B_OK0.Location = New System.Drawing.Point(620, 202)
        Me.B_OK0.Margin = New System.Windows.Forms.Padding(2)
        Me.B_OK0.Name = "B_OK0"
        Me.B_OK0.Size = New System.Drawing.Size(80, 22)
        Me.B_OK0.TabIndex = 175
        Me.B_OK0.Text = "Nivel 0"
        Me.B_OK0.UseVisualStyleBackColor = False
        '
        'B_OK8
        '
        Me.B_OK8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.B_OK8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_OK8.ForeColor = System.Drawing.Color.White
        Me.B_OK8.Location = New System.Drawing.Point(730, 280)
        Me.B_OK8.Margin = New System.Windows.Forms.Padding(2)
        Me.B_OK8.Name = "B_OK8"
        Me.B_OK8.Size = New System.Drawing.Size(80, 22)
        Me.B_OK8.TabIndex = 176
        Me.B_OK8.Text = "Nivel 8"
        Me.B_OK8.UseVisualStyleBackColor = False
        '
        'B_OK7
        '
        Me.B_OK7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.B_OK7.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_OK7.ForeColor = System.Drawing.Color.Black
        Me.B_OK7.Location = New System.Drawing.Point(730, 254)
        Me.B_OK7.Margin = New System.Windows.Forms.Padding(2)
        Me.B_OK7.Name = "B_OK7"
        Me.B_OK7.Size = New System.Drawing.Size(80, 22)
        Me.B_OK7.TabIndex = 177
        Me.B_OK7.Text = "Nivel 7"
        Me.B_OK7.UseVisualStyleBackColor = False
        '
        'B_OK6
        '
        Me.B_OK6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.B_OK6.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_OK6.ForeColor = System.Drawing.Color.Black
        Me.B_OK6.Location = New System.Drawing.Point(730, 228)
        Me.B_OK6.Margin = New System.Windows.Forms.Padding(2)
        Me.B_OK6.Name = "B_OK6"
        Me.B_OK6.Size = New System.Drawing.Size(80, 22)
        Me.B_OK6.TabIndex = 178
        Me.B_OK6.Text = "Nivel 6"
        Me.B_OK6.UseVisualStyleBackColor = False
        '
        'B_OK5
        '
        Me.B_OK5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.B_OK5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_OK5.ForeColor = System.Drawing.Color.Black
        Me.B_OK5.Location = New System.Drawing.Point(730, 202)
        Me.B_OK5.Margin = New System.Windows.Forms.Padding(2)
        Me.B_OK5.Name = "B_OK5"
        Me.B_OK5.Size = New System.Drawing.Size(80, 22)
        Me.B_OK5.TabIndex = 179
        Me.B_OK5.Text = "Nivel 5"
        Me.B_OK5.UseVisualStyleBackColor = False
        '
        'B_OK4
        '
        Me.B_OK4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.B_OK4.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_OK4.ForeColor = System.Drawing.Color.White
        Me.B_OK4.Location = New System.Drawing.Point(620, 306)
        Me.B_OK4.Margin = New System.Windows.Forms.Padding(2)
        Me.B_OK4.Name = "B_OK4"
        Me.B_OK4.Size = New System.Drawing.Size(80, 22)
        Me.B_OK4.TabIndex = 180
        Me.B_OK4.Text = "Nivel 4"
        Me.B_OK4.UseVisualStyleBackColor = False
        '
        'B_OK1
        '
        Me.B_OK1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.B_OK1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_OK1.ForeColor = System.Drawing.Color.White
        Me.B_OK1.Location = New System.Drawing.Point(620, 228)
        Me.B_OK1.Margin = New System.Windows.Forms.Padding(2)
        Me.B_OK1.Name = "B_OK1"
        Me.B_OK1.Size = New System.Drawing.Size(80, 22)
        Me.B_OK1.TabIndex = 181
        Me.B_OK1.Text = "Nivel 1"
        Me.B_OK1.UseVisualStyleBackColor = False
        '
        'B_OK2
        '
        Me.B_OK2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.B_OK2.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_OK2.ForeColor = System.Drawing.Color.Black
        Me.B_OK2.Location = New System.Drawing.Point(620, 254)
        Me.B_OK2.Margin = New System.Windows.Forms.Padding(2)
        Me.B_OK2.Name = "B_OK2"
        Me.B_OK2.Size = New System.Drawing.Size(80, 22)
        Me.B_OK2.TabIndex = 182
        Me.B_OK2.Text = "Nivel 2"
        Me.B_OK2.UseVisualStyleBackColor = False
        '
        'B_OK3
        '
        Me.B_OK3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.B_OK3.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_OK3.ForeColor = System.Drawing.Color.White
        Me.B_OK3.Location = New System.Drawing.Point(620, 280)
        Me.B_OK3.Margin = New System.Windows.Forms.Padding(2)
        Me.B_OK3.Name = "B_OK3"
        Me.B_OK3.Size = New System.Drawing.Size(80, 22)
        Me.B_OK3.TabIndex = 183
        Me.B_OK3.Text = "Nivel 3"
        Me.B_OK3.UseVisualStyleBackColor = False
        '
        'B_OK9
        '
        Me.B_OK9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.B_OK9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_OK9.ForeColor = System.Drawing.Color.Black
        Me.B_OK9.Location = New System.Drawing.Point(730, 306)
        Me.B_OK9.Margin = New System.Windows.Forms.Padding(2)
        Me.B_OK9.Name = "B_OK9"
        Me.B_OK9.Size = New System.Drawing.Size(80, 22)
        Me.B_OK9.TabIndex = 184
        Me.B_OK9.Text = "Nivel 9"
        Me.B_OK9.UseVisualStyleBackColor = False
        '
        'ListBoxFire
        '
    End Sub
End Class
