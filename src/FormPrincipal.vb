<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents COL_Tuesday As DataGridViewButtonColumn
    Friend WithEvents COL_Wednesday As DataGridViewButtonColumn
    Friend WithEvents COL_Thursday As DataGridViewButtonColumn
    Friend WithEvents COL_Friday As DataGridViewButtonColumn
    Friend WithEvents COL_Saturday As DataGridViewButtonColumn
    Friend WithEvents COL_Sunday As DataGridViewButtonColumn
    Friend WithEvents Z_URLDOWNLOAD As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Z_URLUPDATE As TextBox
    Friend WithEvents Z_ULTIMACONEXION As TextBox
    Friend WithEvents GroupBoxVIP As GroupBox
    Friend WithEvents Z_VERSIONBONITA As ToolStripStatusLabel
    Friend WithEvents Label72 As Label
    Friend WithEvents ListBoxHard2 As ListBox
    Friend WithEvents ListBoxChange As ListBox
    Friend WithEvents GroupBoxTools As GroupBox
    Friend WithEvents Label84 As Label
    Friend WithEvents Label85 As Label
    Friend WithEvents Label86 As Label
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents Label88 As Label
    Friend WithEvents Label89 As Label
    Friend WithEvents Label90 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents O_TOOLS As PictureBox
    Friend WithEvents Z_MIIP As TextBox
    Friend WithEvents ListBoxIP As ListBox
    Friend WithEvents Label73 As Label
    Friend WithEvents O_CHECKIPS As CheckBox
    Friend WithEvents ListBoxComandos As ListBox
    Friend WithEvents TimerComandos As Timer
    Friend WithEvents Grid_ips As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents ListBoxIPMask As ListBox
    Friend WithEvents O_BLOQUEAR As PictureBox
    Friend WithEvents O_DESBLOQUEAR As PictureBox
    Friend WithEvents Z_DESBLOQUEAR As TextBox
    Friend WithEvents BTN_DESBLOQUEAR As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents O_BACKUP365 As PictureBox
    Friend WithEvents P_BOTONS As Panel
    Friend WithEvents P_DESBLOQUEAR As Panel
    Friend WithEvents C_RANGO As ComboBox
    Friend WithEvents Label74 As Label
    Friend WithEvents Z_VERTION As TextBox
    Friend WithEvents Label75 As Label
    Friend WithEvents Label76 As Label
    Friend WithEvents Grid_Redes As DataGridView
    ''' <summary>
    ''' Grid cells can also be indexed by the column's Name string. Such string lookups do not
    ''' follow a rename of these fields.
    ''' </summary>
    Friend WithEvents GR_NOMBRE As DataGridViewTextBoxColumn
    Friend WithEvents GR_ESTADO As DataGridViewTextBoxColumn
    Friend WithEvents GR_ADAPTADOR As DataGridViewTextBoxColumn
    Friend WithEvents GR_DHCP As DataGridViewTextBoxColumn
    Friend WithEvents GR_IP As DataGridViewTextBoxColumn
    Friend WithEvents GR_MASCARA As DataGridViewTextBoxColumn
    Friend WithEvents GR_PUERTA As DataGridViewTextBoxColumn
    Friend WithEvents GR_DNS1 As DataGridViewTextBoxColumn
    Friend WithEvents GR_DNS2 As DataGridViewTextBoxColumn
    Friend WithEvents GR_MAC As DataGridViewTextBoxColumn
    Friend WithEvents Z_MYMACADDRESSWeb As TextBox
    Friend WithEvents Z_MYMACADDRESS As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents L_RHOR00 As Label
    Friend WithEvents L_RDAT00 As Label
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents CODIGOTXTUPDATE As DataGridViewTextBoxColumn
    Friend WithEvents Web As DataGridViewTextBoxColumn
    Friend WithEvents InfoWebRecibida As DataGridViewTextBoxColumn
    Friend WithEvents COLACCION As DataGridViewTextBoxColumn
    Friend WithEvents Label77 As Label
    Friend WithEvents DataGridViewHardware As DataGridView
    Friend WithEvents Z_CONNECXT As TextBox
    Friend WithEvents L_LICENCIAASSIGNADA As Label
    Friend WithEvents L_DIAGNOSTIC As Label
    Friend WithEvents Z_PRIMERAVERIF As TextBox
    Friend WithEvents Label78 As Label
    Friend WithEvents Label79 As Label

    ''' <summary>
    ''' These five are declared without WithEvents, so no Handles clause can name them, and their
    ''' events can only be wired with AddHandler. MainMenu and MenuItem are the older menu types.
    ''' They are separate from the ToolStrip-based ContextMenuStrip and StatusStrip above, and items
    ''' of one family cannot be placed in the other.
    ''' </summary>
    Private folderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Private openFileDialog1 As System.Windows.Forms.OpenFileDialog
    Private richTextBox1 As System.Windows.Forms.RichTextBox
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private fileMenuItem As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' String fields start as Nothing, not as an empty string, and a Boolean starts as False. Test
    ''' these strings with String.IsNullOrEmpty before using them.
    ''' </summary>
    Private openFileName As String
    Private folderName As String
    Private fileOpened As Boolean

    ''' <summary>
    ''' These are public fields, not properties. Any code holding the form can overwrite them, and
    ''' nothing is raised when they change. Strings are Nothing and Integers are 0 until something
    ''' assigns them.
    ''' </summary>
    Public TEXTOHISTORIC As String
    Public AppPath As String


    Public USUARIO As String

    Public COPYACTIVA As String
    ''' <summary>
    ''' NUMBERCOPIES is 0 until assigned, so code that divides by it or loops up to it must handle
    ''' zero.
    ''' </summary>
    Public NUMBERCOPIES As Integer

    ''' <summary>
    ''' VERIFICAR starts at 0, so a reader cannot tell a value that was never set from one that was
    ''' set to 0.
    ''' </summary>
    Public VERIFICAR As Integer


    ''' <summary>
    ''' LICUSER and LICPASS are Nothing until assigned. LICVERIFICAR starts at 0, the same value it
    ''' holds before any check runs, so 0 alone cannot mark a completed check.
    ''' </summary>
    Public LICUSER As String
    Public LICPASS As String
    Public LICVERIFICAR As Integer

End Class
