Partial Class FormPrincipal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrincipal))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.O_FINAL = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.O_KRYPTO365 = New System.Windows.Forms.PictureBox()
        Me.O_FIREWALL365 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.O_UPDATE365 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.O_HARDWARE365 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.O_LICENSE365 = New System.Windows.Forms.PictureBox()
        Me.PictureInit = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.GroupBoxBackup = New System.Windows.Forms.GroupBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.O_HACERCOPIAAHORA = New System.Windows.Forms.PictureBox()
        Me.Z_TOTALFILES = New System.Windows.Forms.TextBox()
        Me.Z_ACTUAL = New System.Windows.Forms.TextBox()
        Me.List_Historic = New System.Windows.Forms.ListBox()
        Me.List_Copys_Destinations = New System.Windows.Forms.ComboBox()
        Me.destino3dia7 = New System.Windows.Forms.CheckBox()
        Me.destino3dia6 = New System.Windows.Forms.CheckBox()
        Me.destino3dia5 = New System.Windows.Forms.CheckBox()
        Me.destino3dia4 = New System.Windows.Forms.CheckBox()
        Me.destino3dia3 = New System.Windows.Forms.CheckBox()
        Me.destino3dia2 = New System.Windows.Forms.CheckBox()
        Me.destino3dia1 = New System.Windows.Forms.CheckBox()
        Me.destino2dia7 = New System.Windows.Forms.CheckBox()
        Me.destino2dia6 = New System.Windows.Forms.CheckBox()
        Me.destino2dia5 = New System.Windows.Forms.CheckBox()
        Me.destino2dia4 = New System.Windows.Forms.CheckBox()
        Me.destino2dia3 = New System.Windows.Forms.CheckBox()
        Me.destino2dia2 = New System.Windows.Forms.CheckBox()
        Me.destino2dia1 = New System.Windows.Forms.CheckBox()
        Me.destino1dia7 = New System.Windows.Forms.CheckBox()
        Me.destino1dia6 = New System.Windows.Forms.CheckBox()
        Me.destino1dia5 = New System.Windows.Forms.CheckBox()
        Me.destino1dia4 = New System.Windows.Forms.CheckBox()
        Me.destino1dia3 = New System.Windows.Forms.CheckBox()
        Me.destino1dia2 = New System.Windows.Forms.CheckBox()
        Me.destino1dia1 = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.O_DESTINATION3 = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Z_ENCRYPT3 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Z_COPIES3 = New System.Windows.Forms.ComboBox()
        Me.Z_DESTINATION3 = New System.Windows.Forms.TextBox()
        Me.O_DESTINATION2 = New System.Windows.Forms.PictureBox()
        Me.O_DESTINATION1 = New System.Windows.Forms.PictureBox()
        Me.O_DELETEPATH = New System.Windows.Forms.PictureBox()
        Me.O_NEWPATH = New System.Windows.Forms.PictureBox()
        Me.O_SAVECOPY = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Z_EXEC2 = New System.Windows.Forms.TextBox()
        Me.Z_EXEC1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Z_ENCRYPT2 = New System.Windows.Forms.TextBox()
        Me.Z_ENCRYPT1 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Z_CLOUD2 = New System.Windows.Forms.TextBox()
        Me.Z_COPIES2 = New System.Windows.Forms.ComboBox()
        Me.Z_DESTINATION2 = New System.Windows.Forms.TextBox()
        Me.Z_CLOUD1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.List_Copys = New System.Windows.Forms.ComboBox()
        Me.Z_COPIES1 = New System.Windows.Forms.ComboBox()
        Me.Z_MINUTEX = New System.Windows.Forms.ComboBox()
        Me.Z_HOURX = New System.Windows.Forms.ComboBox()
        Me.L_CB6 = New System.Windows.Forms.Label()
        Me.L_CB4 = New System.Windows.Forms.Label()
        Me.L_CB1 = New System.Windows.Forms.Label()
        Me.List_From = New System.Windows.Forms.ListBox()
        Me.L_CB3 = New System.Windows.Forms.Label()
        Me.L_CB2 = New System.Windows.Forms.Label()
        Me.Z_DESTINATION1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.L_XDATA = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Z_LICENSE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Z_VERSIONBONITA = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBoxUpdate = New System.Windows.Forms.GroupBox()
        Me.DataGridViewProgs = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CODIGOTXTUPDATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Web = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InfoWebRecibida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COLACCION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.O_UPDATE365PROGS = New System.Windows.Forms.PictureBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBoxLicense = New System.Windows.Forms.GroupBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.L_LICENCIAASSIGNADA = New System.Windows.Forms.Label()
        Me.Z_CONNECXT = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.GroupBoxVIP = New System.Windows.Forms.GroupBox()
        Me.Z_PRIMERAVERIF = New System.Windows.Forms.TextBox()
        Me.ListBoxComandos = New System.Windows.Forms.ListBox()
        Me.ListBoxChange = New System.Windows.Forms.ListBox()
        Me.Z_ULTIMACONEXION = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Z_URLUPDATE = New System.Windows.Forms.TextBox()
        Me.Z_USUARIOWINDOWS = New System.Windows.Forms.TextBox()
        Me.Z_WINDOWS = New System.Windows.Forms.TextBox()
        Me.Z_URLDOWNLOAD = New System.Windows.Forms.TextBox()
        Me.ListBoxAlert = New System.Windows.Forms.ListBox()
        Me.Z_ZCANVI = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Z_ULTIMAVERPROGV = New System.Windows.Forms.TextBox()
        Me.ListBoxWeb = New System.Windows.Forms.ListBox()
        Me.Z_LINK = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Z_LISSINO = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Z_PUK = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Z_ULTIMAVERPROG = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Z_ZAAAAA = New System.Windows.Forms.TextBox()
        Me.l_lic4camps = New System.Windows.Forms.Label()
        Me.Z_ZLLLLL = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.RichTextBoxWeb = New System.Windows.Forms.RichTextBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Z_VALIDAHASTA = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Z_VERSIONPROGWEB = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Z_VERSIONPROG = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Z_IDPC = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Z_NAMEPC = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.O_ACTIVARKRYPTO = New System.Windows.Forms.CheckBox()
        Me.O_ACTIVARFIREWALL = New System.Windows.Forms.CheckBox()
        Me.O_ACTIVARBACKUP = New System.Windows.Forms.CheckBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.O_GUARDARLIC = New System.Windows.Forms.PictureBox()
        Me.Z_LICPASS = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Z_LICUSER = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Z_VERTION = New System.Windows.Forms.TextBox()
        Me.GroupBoxHardware = New System.Windows.Forms.GroupBox()
        Me.ListBoxHard2 = New System.Windows.Forms.ListBox()
        Me.L_FICTECNIC = New System.Windows.Forms.Label()
        Me.ListBoxHard = New System.Windows.Forms.ListBox()
        Me.DataGridViewHardware = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CODIGOTXT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.INFOWEB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBoxFirewall = New System.Windows.Forms.GroupBox()
        Me.L_RHOR00 = New System.Windows.Forms.Label()
        Me.L_RDAT00 = New System.Windows.Forms.Label()
        Me.Z_MYMACADDRESSWeb = New System.Windows.Forms.TextBox()
        Me.Z_MYMACADDRESS = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Grid_Redes = New System.Windows.Forms.DataGridView()
        Me.GR_NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GR_ESTADO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GR_ADAPTADOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GR_DHCP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GR_IP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GR_MASCARA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GR_PUERTA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GR_DNS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GR_DNS2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GR_MAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C_RANGO = New System.Windows.Forms.ComboBox()
        Me.ListBoxIPMask = New System.Windows.Forms.ListBox()
        Me.Grid_ips = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.O_CHECKIPS = New System.Windows.Forms.CheckBox()
        Me.ListBoxIP = New System.Windows.Forms.ListBox()
        Me.Z_MIIP = New System.Windows.Forms.TextBox()
        Me.List_persoWeb = New System.Windows.Forms.ListBox()
        Me.C_TIPOWeb = New System.Windows.Forms.ComboBox()
        Me.Z_DNS2Web = New System.Windows.Forms.TextBox()
        Me.Z_DNS1Web = New System.Windows.Forms.TextBox()
        Me.Z_GATEWAYWeb = New System.Windows.Forms.TextBox()
        Me.Z_MASKWeb = New System.Windows.Forms.TextBox()
        Me.Z_IPWeb = New System.Windows.Forms.TextBox()
        Me.C_NETWORKSWeb = New System.Windows.Forms.ComboBox()
        Me.BTN_ADDWEBEXCLUDED = New System.Windows.Forms.Label()
        Me.Grid_Hours = New System.Windows.Forms.DataGridView()
        Me.COL_Hour = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_Monday = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.COL_Tuesday = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.COL_Wednesday = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.COL_Thursday = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.COL_Friday = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.COL_Saturday = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.COL_Sunday = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.List_perso = New System.Windows.Forms.ListBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.L_INFOLEVELS = New System.Windows.Forms.Label()
        Me.C_TIPO = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Z_DNS2 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Z_DNS1 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Z_GATEWAY = New System.Windows.Forms.TextBox()
        Me.Z_MASK = New System.Windows.Forms.TextBox()
        Me.Z_IP = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.L_IPCONFIG = New System.Windows.Forms.Label()
        Me.C_NETWORKS = New System.Windows.Forms.ComboBox()
        Me.B_OK = New System.Windows.Forms.Button()
        Me.BTN_ACTIVE9 = New System.Windows.Forms.CheckBox()
        Me.BTN_ACTIVE8 = New System.Windows.Forms.CheckBox()
        Me.BTN_ACTIVE7 = New System.Windows.Forms.CheckBox()
        Me.BTN_ACTIVE6 = New System.Windows.Forms.CheckBox()
        Me.BTN_ACTIVE5 = New System.Windows.Forms.CheckBox()
        Me.BTN_ACTIVE4 = New System.Windows.Forms.CheckBox()
        Me.BTN_ACTIVE3 = New System.Windows.Forms.CheckBox()
        Me.BTN_ACTIVE2 = New System.Windows.Forms.CheckBox()
        Me.BTN_ACTIVE1 = New System.Windows.Forms.CheckBox()
        Me.BTN_ACTIVE0 = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.B_OK0 = New System.Windows.Forms.Button()
        Me.B_OK8 = New System.Windows.Forms.Button()
        Me.B_OK7 = New System.Windows.Forms.Button()
        Me.B_OK6 = New System.Windows.Forms.Button()
        Me.B_OK5 = New System.Windows.Forms.Button()
        Me.B_OK4 = New System.Windows.Forms.Button()
        Me.B_OK1 = New System.Windows.Forms.Button()
        Me.B_OK2 = New System.Windows.Forms.Button()
        Me.B_OK3 = New System.Windows.Forms.Button()
        Me.B_OK9 = New System.Windows.Forms.Button()
        Me.ListBoxFire = New System.Windows.Forms.ListBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Z_MYMAC = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBoxKripto = New System.Windows.Forms.GroupBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.List_Comandos = New System.Windows.Forms.ListBox()
        Me.ListCrypto = New System.Windows.Forms.ListBox()
        Me.List_From2 = New System.Windows.Forms.ListBox()
        Me.List_Exclure = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Z_TOTALFILESKRYPTO = New System.Windows.Forms.TextBox()
        Me.ListBox1_Krypto = New System.Windows.Forms.ListBox()
        Me.L_ACTUALKRYPTO = New System.Windows.Forms.Label()
        Me.Z_ACTUALKRYPTO = New System.Windows.Forms.TextBox()
        Me.Z_ERRORSKRYPTO = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.List_From_Krypto = New System.Windows.Forms.ListBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Z_TOLERANCE = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.C_LEVELCRYPTO = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.C_MINUTECRYPTO = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.O_SAVEKRYPTO = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Z_LICBARRA = New System.Windows.Forms.ToolStripMenuItem()
        Me.Z_ENCURS = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerBackup = New System.Windows.Forms.Timer(Me.components)
        Me.TimerInici = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCrypto = New System.Windows.Forms.Timer(Me.components)
        Me.TimerFirewall = New System.Windows.Forms.Timer(Me.components)
        Me.TimerUpdateInfo = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSystray = New System.Windows.Forms.Timer(Me.components)
        Me.P_ACTUALIZAPROG = New System.Windows.Forms.PictureBox()
        Me.TimerCanvis = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAlertas = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxTools = New System.Windows.Forms.GroupBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.O_TOOLS = New System.Windows.Forms.PictureBox()
        Me.TimerComandos = New System.Windows.Forms.Timer(Me.components)
        Me.O_BLOQUEAR = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.O_BACKUP365 = New System.Windows.Forms.PictureBox()
        Me.P_BOTONS = New System.Windows.Forms.Panel()
        Me.P_DESBLOQUEAR = New System.Windows.Forms.Panel()
        Me.L_DIAGNOSTIC = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Z_DESBLOQUEAR = New System.Windows.Forms.TextBox()
        Me.O_DESBLOQUEAR = New System.Windows.Forms.PictureBox()
        Me.BTN_DESBLOQUEAR = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_FINAL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_KRYPTO365, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_FIREWALL365, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_UPDATE365, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_HARDWARE365, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_LICENSE365, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureInit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxBackup.SuspendLayout()
        CType(Me.O_HACERCOPIAAHORA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_DESTINATION3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_DESTINATION2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_DESTINATION1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_DELETEPATH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_NEWPATH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_SAVECOPY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBoxUpdate.SuspendLayout()
        CType(Me.DataGridViewProgs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_UPDATE365PROGS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxLicense.SuspendLayout()
        Me.GroupBoxVIP.SuspendLayout()
        CType(Me.O_GUARDARLIC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxHardware.SuspendLayout()
        CType(Me.DataGridViewHardware, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxFirewall.SuspendLayout()
        CType(Me.Grid_Redes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_ips, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_Hours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxKripto.SuspendLayout()
        CType(Me.O_SAVEKRYPTO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.P_ACTUALIZAPROG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxTools.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_TOOLS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_BLOQUEAR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.O_BACKUP365, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P_BOTONS.SuspendLayout()
        Me.P_DESBLOQUEAR.SuspendLayout()
        CType(Me.O_DESBLOQUEAR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(70, 593)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'O_FINAL
        '
        Me.O_FINAL.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.O_FINAL.Image = CType(resources.GetObject("O_FINAL.Image"), System.Drawing.Image)
        Me.O_FINAL.Location = New System.Drawing.Point(21, 539)
        Me.O_FINAL.Name = "O_FINAL"
        Me.O_FINAL.Size = New System.Drawing.Size(52, 52)
        Me.O_FINAL.TabIndex = 3
        Me.O_FINAL.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(21, 25)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox3.TabIndex = 4
        Me.PictureBox3.TabStop = False
        '
        'O_KRYPTO365
        '
        Me.O_KRYPTO365.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.O_KRYPTO365.Image = CType(resources.GetObject("O_KRYPTO365.Image"), System.Drawing.Image)
        Me.O_KRYPTO365.Location = New System.Drawing.Point(337, 22)
        Me.O_KRYPTO365.Name = "O_KRYPTO365"
        Me.O_KRYPTO365.Size = New System.Drawing.Size(52, 52)
        Me.O_KRYPTO365.TabIndex = 8
        Me.O_KRYPTO365.TabStop = False
        '
        'O_FIREWALL365
        '
        Me.O_FIREWALL365.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.O_FIREWALL365.Image = CType(resources.GetObject("O_FIREWALL365.Image"), System.Drawing.Image)
        Me.O_FIREWALL365.Location = New System.Drawing.Point(614, 22)
        Me.O_FIREWALL365.Name = "O_FIREWALL365"
        Me.O_FIREWALL365.Size = New System.Drawing.Size(52, 52)
        Me.O_FIREWALL365.TabIndex = 9
        Me.O_FIREWALL365.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(394, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(141, 24)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Anti Ransom"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(673, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 24)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Traffic Filter"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(98, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 15)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Copias de seguridad"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(395, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 15)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Anti-Cryptolocker"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(676, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(147, 15)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Acceso internet / Red"
        '
        'O_UPDATE365
        '
        Me.O_UPDATE365.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.O_UPDATE365.Image = CType(resources.GetObject("O_UPDATE365.Image"), System.Drawing.Image)
        Me.O_UPDATE365.Location = New System.Drawing.Point(40, 124)
        Me.O_UPDATE365.Name = "O_UPDATE365"
        Me.O_UPDATE365.Size = New System.Drawing.Size(52, 52)
        Me.O_UPDATE365.TabIndex = 17
        Me.O_UPDATE365.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(98, 137)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(117, 24)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Update PC"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(98, 162)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 15)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Actualizar programas"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(395, 163)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 15)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Información PC"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(394, 139)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 24)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Hardware"
        '
        'O_HARDWARE365
        '
        Me.O_HARDWARE365.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.O_HARDWARE365.Image = CType(resources.GetObject("O_HARDWARE365.Image"), System.Drawing.Image)
        Me.O_HARDWARE365.Location = New System.Drawing.Point(337, 126)
        Me.O_HARDWARE365.Name = "O_HARDWARE365"
        Me.O_HARDWARE365.Size = New System.Drawing.Size(52, 52)
        Me.O_HARDWARE365.TabIndex = 20
        Me.O_HARDWARE365.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(676, 163)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 15)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Licencia Lorrevik"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(673, 139)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 24)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "License"
        '
        'O_LICENSE365
        '
        Me.O_LICENSE365.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.O_LICENSE365.Image = CType(resources.GetObject("O_LICENSE365.Image"), System.Drawing.Image)
        Me.O_LICENSE365.Location = New System.Drawing.Point(613, 126)
        Me.O_LICENSE365.Name = "O_LICENSE365"
        Me.O_LICENSE365.Size = New System.Drawing.Size(52, 52)
        Me.O_LICENSE365.TabIndex = 23
        Me.O_LICENSE365.TabStop = False
        '
        'PictureInit
        '
        Me.PictureInit.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureInit.Location = New System.Drawing.Point(88, 12)
        Me.PictureInit.Name = "PictureInit"
        Me.PictureInit.Size = New System.Drawing.Size(853, 391)
        Me.PictureInit.TabIndex = 26
        Me.PictureInit.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(316, 25)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(74, 72)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 27
        Me.PictureBox12.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Font = New System.Drawing.Font("Dubai", 36.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(396, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(319, 81)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Lorrevik.com"
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox13.Image = Global.Lorrevik.My.Resources.Resources.world
        Me.PictureBox13.Location = New System.Drawing.Point(88, 12)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(853, 391)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 29
        Me.PictureBox13.TabStop = False
        '
        'GroupBoxBackup
        '
        Me.GroupBoxBackup.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxBackup.Controls.Add(Me.Label72)
        Me.GroupBoxBackup.Controls.Add(Me.Label37)
        Me.GroupBoxBackup.Controls.Add(Me.Label36)
        Me.GroupBoxBackup.Controls.Add(Me.O_HACERCOPIAAHORA)
        Me.GroupBoxBackup.Controls.Add(Me.Z_TOTALFILES)
        Me.GroupBoxBackup.Controls.Add(Me.Z_ACTUAL)
        Me.GroupBoxBackup.Controls.Add(Me.List_Historic)
        Me.GroupBoxBackup.Controls.Add(Me.List_Copys_Destinations)
        Me.GroupBoxBackup.Controls.Add(Me.destino3dia7)
        Me.GroupBoxBackup.Controls.Add(Me.destino3dia6)
        Me.GroupBoxBackup.Controls.Add(Me.destino3dia5)
        Me.GroupBoxBackup.Controls.Add(Me.destino3dia4)
        Me.GroupBoxBackup.Controls.Add(Me.destino3dia3)
        Me.GroupBoxBackup.Controls.Add(Me.destino3dia2)
        Me.GroupBoxBackup.Controls.Add(Me.destino3dia1)
        Me.GroupBoxBackup.Controls.Add(Me.destino2dia7)
        Me.GroupBoxBackup.Controls.Add(Me.destino2dia6)
        Me.GroupBoxBackup.Controls.Add(Me.destino2dia5)
        Me.GroupBoxBackup.Controls.Add(Me.destino2dia4)
        Me.GroupBoxBackup.Controls.Add(Me.destino2dia3)
        Me.GroupBoxBackup.Controls.Add(Me.destino2dia2)
        Me.GroupBoxBackup.Controls.Add(Me.destino2dia1)
        Me.GroupBoxBackup.Controls.Add(Me.destino1dia7)
        Me.GroupBoxBackup.Controls.Add(Me.destino1dia6)
        Me.GroupBoxBackup.Controls.Add(Me.destino1dia5)
        Me.GroupBoxBackup.Controls.Add(Me.destino1dia4)
        Me.GroupBoxBackup.Controls.Add(Me.destino1dia3)
        Me.GroupBoxBackup.Controls.Add(Me.destino1dia2)
        Me.GroupBoxBackup.Controls.Add(Me.destino1dia1)
        Me.GroupBoxBackup.Controls.Add(Me.Label35)
        Me.GroupBoxBackup.Controls.Add(Me.O_DESTINATION3)
        Me.GroupBoxBackup.Controls.Add(Me.Label21)
        Me.GroupBoxBackup.Controls.Add(Me.TextBox1)
        Me.GroupBoxBackup.Controls.Add(Me.Z_ENCRYPT3)
        Me.GroupBoxBackup.Controls.Add(Me.TextBox3)
        Me.GroupBoxBackup.Controls.Add(Me.Z_COPIES3)
        Me.GroupBoxBackup.Controls.Add(Me.Z_DESTINATION3)
        Me.GroupBoxBackup.Controls.Add(Me.O_DESTINATION2)
        Me.GroupBoxBackup.Controls.Add(Me.O_DESTINATION1)
        Me.GroupBoxBackup.Controls.Add(Me.O_DELETEPATH)
        Me.GroupBoxBackup.Controls.Add(Me.O_NEWPATH)
        Me.GroupBoxBackup.Controls.Add(Me.O_SAVECOPY)
        Me.GroupBoxBackup.Controls.Add(Me.Label19)
        Me.GroupBoxBackup.Controls.Add(Me.Z_EXEC2)
        Me.GroupBoxBackup.Controls.Add(Me.Z_EXEC1)
        Me.GroupBoxBackup.Controls.Add(Me.Label16)
        Me.GroupBoxBackup.Controls.Add(Me.Z_ENCRYPT2)
        Me.GroupBoxBackup.Controls.Add(Me.Z_ENCRYPT1)
        Me.GroupBoxBackup.Controls.Add(Me.Label17)
        Me.GroupBoxBackup.Controls.Add(Me.Z_CLOUD2)
        Me.GroupBoxBackup.Controls.Add(Me.Z_COPIES2)
        Me.GroupBoxBackup.Controls.Add(Me.Z_DESTINATION2)
        Me.GroupBoxBackup.Controls.Add(Me.Z_CLOUD1)
        Me.GroupBoxBackup.Controls.Add(Me.Label18)
        Me.GroupBoxBackup.Controls.Add(Me.List_Copys)
        Me.GroupBoxBackup.Controls.Add(Me.Z_COPIES1)
        Me.GroupBoxBackup.Controls.Add(Me.Z_MINUTEX)
        Me.GroupBoxBackup.Controls.Add(Me.Z_HOURX)
        Me.GroupBoxBackup.Controls.Add(Me.L_CB6)
        Me.GroupBoxBackup.Controls.Add(Me.L_CB4)
        Me.GroupBoxBackup.Controls.Add(Me.L_CB1)
        Me.GroupBoxBackup.Controls.Add(Me.List_From)
        Me.GroupBoxBackup.Controls.Add(Me.L_CB3)
        Me.GroupBoxBackup.Controls.Add(Me.L_CB2)
        Me.GroupBoxBackup.Controls.Add(Me.Z_DESTINATION1)
        Me.GroupBoxBackup.Controls.Add(Me.Label14)
        Me.GroupBoxBackup.Controls.Add(Me.Label15)
        Me.GroupBoxBackup.Controls.Add(Me.PictureBox14)
        Me.GroupBoxBackup.Font = New System.Drawing.Font("Lucida Sans", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxBackup.ForeColor = System.Drawing.Color.White
        Me.GroupBoxBackup.Location = New System.Drawing.Point(953, 201)
        Me.GroupBoxBackup.Name = "GroupBoxBackup"
        Me.GroupBoxBackup.Size = New System.Drawing.Size(230, 80)
        Me.GroupBoxBackup.TabIndex = 31
        Me.GroupBoxBackup.TabStop = False
        Me.GroupBoxBackup.Visible = False
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(256, 264)
        Me.Label72.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(325, 15)
        Me.Label72.TabIndex = 146
        Me.Label72.Text = "*Entrada de la carpeta manualmente, haga clic aquí"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(215, 519)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(168, 22)
        Me.Label37.TabIndex = 145
        Me.Label37.Text = "Guardar cambios"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(455, 526)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(214, 22)
        Me.Label36.TabIndex = 144
        Me.Label36.Text = "Forzar backup's ahora"
        '
        'O_HACERCOPIAAHORA
        '
        Me.O_HACERCOPIAAHORA.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.O_HACERCOPIAAHORA.Image = CType(resources.GetObject("O_HACERCOPIAAHORA.Image"), System.Drawing.Image)
        Me.O_HACERCOPIAAHORA.Location = New System.Drawing.Point(398, 510)
        Me.O_HACERCOPIAAHORA.Name = "O_HACERCOPIAAHORA"
        Me.O_HACERCOPIAAHORA.Size = New System.Drawing.Size(52, 52)
        Me.O_HACERCOPIAAHORA.TabIndex = 143
        Me.O_HACERCOPIAAHORA.TabStop = False
        '
        'Z_TOTALFILES
        '
        Me.Z_TOTALFILES.Font = New System.Drawing.Font("OCR A Extended", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_TOTALFILES.Location = New System.Drawing.Point(362, 589)
        Me.Z_TOTALFILES.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_TOTALFILES.Name = "Z_TOTALFILES"
        Me.Z_TOTALFILES.Size = New System.Drawing.Size(177, 18)
        Me.Z_TOTALFILES.TabIndex = 141
        Me.Z_TOTALFILES.Visible = False
        '
        'Z_ACTUAL
        '
        Me.Z_ACTUAL.Font = New System.Drawing.Font("Lucida Sans", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_ACTUAL.Location = New System.Drawing.Point(-1, 566)
        Me.Z_ACTUAL.Margin = New System.Windows.Forms.Padding(2)
        Me.Z_ACTUAL.Name = "Z_ACTUAL"
        Me.Z_ACTUAL.Size = New System.Drawing.Size(846, 20)
        Me.Z_ACTUAL.TabIndex = 140
        Me.Z_ACTUAL.Visible = False
        '
        'List_Historic
        '
        Me.List_Historic.Font = New System.Drawing.Font("OCR A Extended", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List_Historic.FormattingEnabled = True
        Me.List_Historic.ItemHeight = 12
        Me.List_Historic.Location = New System.Drawing.Point(350, 445)
        Me.List_Historic.Margin = New System.Windows.Forms.Padding(2)
        Me.List_Historic.Name = "List_Historic"
        Me.List_Historic.Size = New System.Drawing.Size(98, 4)
        Me.List_Historic.TabIndex = 139
        Me.List_Historic.Visible = False
        '
        'List_Copys_Destinations
        '
        Me.List_Copys_Destinations.Font = New System.Drawing.Font("OCR A Extended", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List_Copys_Destinations.FormattingEnabled = True
        Me.List_Copys_Destinations.Location = New System.Drawing.Point(459, 443)
        Me.List_Copys_Destinations.Margin = New System.Windows.Forms.Padding(2)
        Me.List_Copys_Destinations.Name = "List_Copys_Destinations"
        Me.List_Copys_Destinations.Size = New System.Drawing.Size(194, 25)
        Me.List_Copys_Destinations.TabIndex = 138
        Me.List_Copys_Destinations.Visible = False
        '
        'destino3dia7
        '
        Me.destino3dia7.AutoSize = True
        Me.destino3dia7.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino3dia7.ForeColor = System.Drawing.Color.White
        Me.destino3dia7.Location = New System.Drawing.Point(804, 384)
        Me.destino3dia7.Margin = New System.Windows.Forms.Padding(2)
        Me.destino3dia7.Name = "destino3dia7"
        Me.destino3dia7.Size = New System.Drawing.Size(15, 14)
        Me.destino3dia7.TabIndex = 137
        Me.destino3dia7.UseVisualStyleBackColor = True
        '
        'destino3dia6
        '
        Me.destino3dia6.AutoSize = True
        Me.destino3dia6.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino3dia6.ForeColor = System.Drawing.Color.White
        Me.destino3dia6.Location = New System.Drawing.Point(789, 384)
        Me.destino3dia6.Margin = New System.Windows.Forms.Padding(2)
        Me.destino3dia6.Name = "destino3dia6"
        Me.destino3dia6.Size = New System.Drawing.Size(15, 14)
        Me.destino3dia6.TabIndex = 136
        Me.destino3dia6.UseVisualStyleBackColor = True
        '
        'destino3dia5
        '
        Me.destino3dia5.AutoSize = True
        Me.destino3dia5.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino3dia5.ForeColor = System.Drawing.Color.White
        Me.destino3dia5.Location = New System.Drawing.Point(774, 384)
        Me.destino3dia5.Margin = New System.Windows.Forms.Padding(2)
        Me.destino3dia5.Name = "destino3dia5"
        Me.destino3dia5.Size = New System.Drawing.Size(15, 14)
        Me.destino3dia5.TabIndex = 135
        Me.destino3dia5.UseVisualStyleBackColor = True
        '
        'destino3dia4
        '
        Me.destino3dia4.AutoSize = True
        Me.destino3dia4.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino3dia4.ForeColor = System.Drawing.Color.White
        Me.destino3dia4.Location = New System.Drawing.Point(759, 384)
        Me.destino3dia4.Margin = New System.Windows.Forms.Padding(2)
        Me.destino3dia4.Name = "destino3dia4"
        Me.destino3dia4.Size = New System.Drawing.Size(15, 14)
        Me.destino3dia4.TabIndex = 134
        Me.destino3dia4.UseVisualStyleBackColor = True
        '
        'destino3dia3
        '
        Me.destino3dia3.AutoSize = True
        Me.destino3dia3.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino3dia3.ForeColor = System.Drawing.Color.White
        Me.destino3dia3.Location = New System.Drawing.Point(744, 384)
        Me.destino3dia3.Margin = New System.Windows.Forms.Padding(2)
        Me.destino3dia3.Name = "destino3dia3"
        Me.destino3dia3.Size = New System.Drawing.Size(15, 14)
        Me.destino3dia3.TabIndex = 133
        Me.destino3dia3.UseVisualStyleBackColor = True
        '
        'destino3dia2
        '
        Me.destino3dia2.AutoSize = True
        Me.destino3dia2.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino3dia2.ForeColor = System.Drawing.Color.White
        Me.destino3dia2.Location = New System.Drawing.Point(729, 384)
        Me.destino3dia2.Margin = New System.Windows.Forms.Padding(2)
        Me.destino3dia2.Name = "destino3dia2"
        Me.destino3dia2.Size = New System.Drawing.Size(15, 14)
        Me.destino3dia2.TabIndex = 132
        Me.destino3dia2.UseVisualStyleBackColor = True
        '
        'destino3dia1
        '
        Me.destino3dia1.AutoSize = True
        Me.destino3dia1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino3dia1.Font = New System.Drawing.Font("Lucida Sans", 25.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.destino3dia1.ForeColor = System.Drawing.Color.White
        Me.destino3dia1.Location = New System.Drawing.Point(714, 384)
        Me.destino3dia1.Margin = New System.Windows.Forms.Padding(2)
        Me.destino3dia1.Name = "destino3dia1"
        Me.destino3dia1.Size = New System.Drawing.Size(15, 14)
        Me.destino3dia1.TabIndex = 131
        Me.destino3dia1.UseVisualStyleBackColor = True
        '
        'destino2dia7
        '
        Me.destino2dia7.AutoSize = True
        Me.destino2dia7.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino2dia7.ForeColor = System.Drawing.Color.White
        Me.destino2dia7.Location = New System.Drawing.Point(804, 353)
        Me.destino2dia7.Margin = New System.Windows.Forms.Padding(2)
        Me.destino2dia7.Name = "destino2dia7"
        Me.destino2dia7.Size = New System.Drawing.Size(15, 14)
        Me.destino2dia7.TabIndex = 130
        Me.destino2dia7.UseVisualStyleBackColor = True
        '
        'destino2dia6
        '
        Me.destino2dia6.AutoSize = True
        Me.destino2dia6.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino2dia6.ForeColor = System.Drawing.Color.White
        Me.destino2dia6.Location = New System.Drawing.Point(789, 353)
        Me.destino2dia6.Margin = New System.Windows.Forms.Padding(2)
        Me.destino2dia6.Name = "destino2dia6"
        Me.destino2dia6.Size = New System.Drawing.Size(15, 14)
        Me.destino2dia6.TabIndex = 129
        Me.destino2dia6.UseVisualStyleBackColor = True
        '
        'destino2dia5
        '
        Me.destino2dia5.AutoSize = True
        Me.destino2dia5.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino2dia5.ForeColor = System.Drawing.Color.White
        Me.destino2dia5.Location = New System.Drawing.Point(774, 353)
        Me.destino2dia5.Margin = New System.Windows.Forms.Padding(2)
        Me.destino2dia5.Name = "destino2dia5"
        Me.destino2dia5.Size = New System.Drawing.Size(15, 14)
        Me.destino2dia5.TabIndex = 128
        Me.destino2dia5.UseVisualStyleBackColor = True
        '
        'destino2dia4
        '
        Me.destino2dia4.AutoSize = True
        Me.destino2dia4.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino2dia4.ForeColor = System.Drawing.Color.White
        Me.destino2dia4.Location = New System.Drawing.Point(759, 353)
        Me.destino2dia4.Margin = New System.Windows.Forms.Padding(2)
        Me.destino2dia4.Name = "destino2dia4"
        Me.destino2dia4.Size = New System.Drawing.Size(15, 14)
        Me.destino2dia4.TabIndex = 127
        Me.destino2dia4.UseVisualStyleBackColor = True
        '
        'destino2dia3
        '
        Me.destino2dia3.AutoSize = True
        Me.destino2dia3.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino2dia3.ForeColor = System.Drawing.Color.White
        Me.destino2dia3.Location = New System.Drawing.Point(744, 353)
        Me.destino2dia3.Margin = New System.Windows.Forms.Padding(2)
        Me.destino2dia3.Name = "destino2dia3"
        Me.destino2dia3.Size = New System.Drawing.Size(15, 14)
        Me.destino2dia3.TabIndex = 126
        Me.destino2dia3.UseVisualStyleBackColor = True
        '
        'destino2dia2
        '
        Me.destino2dia2.AutoSize = True
        Me.destino2dia2.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino2dia2.ForeColor = System.Drawing.Color.White
        Me.destino2dia2.Location = New System.Drawing.Point(729, 353)
        Me.destino2dia2.Margin = New System.Windows.Forms.Padding(2)
        Me.destino2dia2.Name = "destino2dia2"
        Me.destino2dia2.Size = New System.Drawing.Size(15, 14)
        Me.destino2dia2.TabIndex = 125
        Me.destino2dia2.UseVisualStyleBackColor = True
        '
        'destino2dia1
        '
        Me.destino2dia1.AutoSize = True
        Me.destino2dia1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino2dia1.Font = New System.Drawing.Font("Lucida Sans", 25.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.destino2dia1.ForeColor = System.Drawing.Color.White
        Me.destino2dia1.Location = New System.Drawing.Point(714, 353)
        Me.destino2dia1.Margin = New System.Windows.Forms.Padding(2)
        Me.destino2dia1.Name = "destino2dia1"
        Me.destino2dia1.Size = New System.Drawing.Size(15, 14)
        Me.destino2dia1.TabIndex = 124
        Me.destino2dia1.UseVisualStyleBackColor = True
        '
        'destino1dia7
        '
        Me.destino1dia7.AutoSize = True
        Me.destino1dia7.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino1dia7.ForeColor = System.Drawing.Color.White
        Me.destino1dia7.Location = New System.Drawing.Point(804, 319)
        Me.destino1dia7.Margin = New System.Windows.Forms.Padding(2)
        Me.destino1dia7.Name = "destino1dia7"
        Me.destino1dia7.Size = New System.Drawing.Size(15, 14)
        Me.destino1dia7.TabIndex = 123
        Me.destino1dia7.UseVisualStyleBackColor = True
        '
        'destino1dia6
        '
        Me.destino1dia6.AutoSize = True
        Me.destino1dia6.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino1dia6.ForeColor = System.Drawing.Color.White
        Me.destino1dia6.Location = New System.Drawing.Point(789, 319)
        Me.destino1dia6.Margin = New System.Windows.Forms.Padding(2)
        Me.destino1dia6.Name = "destino1dia6"
        Me.destino1dia6.Size = New System.Drawing.Size(15, 14)
        Me.destino1dia6.TabIndex = 122
        Me.destino1dia6.UseVisualStyleBackColor = True
        '
        'destino1dia5
        '
        Me.destino1dia5.AutoSize = True
        Me.destino1dia5.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino1dia5.ForeColor = System.Drawing.Color.White
        Me.destino1dia5.Location = New System.Drawing.Point(774, 319)
        Me.destino1dia5.Margin = New System.Windows.Forms.Padding(2)
        Me.destino1dia5.Name = "destino1dia5"
        Me.destino1dia5.Size = New System.Drawing.Size(15, 14)
        Me.destino1dia5.TabIndex = 121
        Me.destino1dia5.UseVisualStyleBackColor = True
        '
        'destino1dia4
        '
        Me.destino1dia4.AutoSize = True
        Me.destino1dia4.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino1dia4.ForeColor = System.Drawing.Color.White
        Me.destino1dia4.Location = New System.Drawing.Point(759, 319)
        Me.destino1dia4.Margin = New System.Windows.Forms.Padding(2)
        Me.destino1dia4.Name = "destino1dia4"
        Me.destino1dia4.Size = New System.Drawing.Size(15, 14)
        Me.destino1dia4.TabIndex = 120
        Me.destino1dia4.UseVisualStyleBackColor = True
        '
        'destino1dia3
        '
        Me.destino1dia3.AutoSize = True
        Me.destino1dia3.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino1dia3.ForeColor = System.Drawing.Color.White
        Me.destino1dia3.Location = New System.Drawing.Point(744, 319)
        Me.destino1dia3.Margin = New System.Windows.Forms.Padding(2)
        Me.destino1dia3.Name = "destino1dia3"
        Me.destino1dia3.Size = New System.Drawing.Size(15, 14)
        Me.destino1dia3.TabIndex = 119
        Me.destino1dia3.UseVisualStyleBackColor = True
        '
        'destino1dia2
        '
        Me.destino1dia2.AutoSize = True
        Me.destino1dia2.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino1dia2.ForeColor = System.Drawing.Color.White
        Me.destino1dia2.Location = New System.Drawing.Point(729, 319)
        Me.destino1dia2.Margin = New System.Windows.Forms.Padding(2)
        Me.destino1dia2.Name = "destino1dia2"
        Me.destino1dia2.Size = New System.Drawing.Size(15, 14)
        Me.destino1dia2.TabIndex = 118
        Me.destino1dia2.UseVisualStyleBackColor = True
        '
        'destino1dia1
        '
        Me.destino1dia1.AutoSize = True
        Me.destino1dia1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.destino1dia1.Font = New System.Drawing.Font("Lucida Sans", 25.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.destino1dia1.ForeColor = System.Drawing.Color.White
        Me.destino1dia1.Location = New System.Drawing.Point(714, 319)
        Me.destino1dia1.Margin = New System.Windows.Forms.Padding(2)
        Me.destino1dia1.Name = "destino1dia1"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub


End Class
