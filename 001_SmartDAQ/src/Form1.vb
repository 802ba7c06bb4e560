' Declares a form's fields: the controls it hosts, a block of counters, flags, strings and
' timestamps that its event handlers share, and a Win32 BitBlt import for copying pixels between
' device contexts. Because the class is Partial, it merges at compile time with any other Partial
' Form1 declarations, so handlers written there reach every field here directly. The
' DesignerGenerated attribute marks the class as kept by the Windows Forms Designer. When no
' constructor is declared, the attribute also makes the VB compiler add an InitializeComponent
' call to a generated default constructor. No logic runs here, and each field holds its type's
' default until other code assigns it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is WithEvents, so any Sub whose Handles clause names it is attached to
    ''' whatever control the field currently holds. Assigning a new control in code moves those
    ''' handlers automatically, and while the field is Nothing its handlers never fire.
    ''' </summary>
    Friend WithEvents gbSerialSetting As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents cmdConnect As System.Windows.Forms.Button
    Friend WithEvents gbDataRx As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Like every control here, this box may only be changed on the UI thread. Text produced on
    ''' another thread, such as in a serial receive callback, has to go through Invoke or
    ''' BeginInvoke first.
    ''' </summary>
    Friend WithEvents rtbData As System.Windows.Forms.RichTextBox
    Friend WithEvents gbDataTx As System.Windows.Forms.GroupBox
    Friend WithEvents btnSend1 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents btnSend3 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents btnSend2 As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents picbox_logo As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread through the message loop, so its handler
    ''' can touch controls directly. A slow handler freezes the form, and pending ticks merge rather
    ''' than pile up, so a tick count is not an exact elapsed time.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents gbDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents lblSec10 As System.Windows.Forms.Label
    Friend WithEvents lblSec9 As System.Windows.Forms.Label
    Friend WithEvents lblSec8 As System.Windows.Forms.Label
    Friend WithEvents lblSec7 As System.Windows.Forms.Label
    Friend WithEvents lblSec6 As System.Windows.Forms.Label
    Friend WithEvents lblSec5 As System.Windows.Forms.Label
    Friend WithEvents lblSec4 As System.Windows.Forms.Label
    Friend WithEvents lblSec3 As System.Windows.Forms.Label
    Friend WithEvents lblSec2 As System.Windows.Forms.Label
    Friend WithEvents lblSec1 As System.Windows.Forms.Label
    Friend WithEvents lblSec0 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelVolt4 As System.Windows.Forms.Label
    Friend WithEvents LabelVolt3 As System.Windows.Forms.Label
    Friend WithEvents LabelVolt2 As System.Windows.Forms.Label
    Friend WithEvents LabelVolt1 As System.Windows.Forms.Label
    Friend WithEvents LabelVolt5 As System.Windows.Forms.Label
    Friend WithEvents LabelVolt0 As System.Windows.Forms.Label
    Friend WithEvents gbGraph As System.Windows.Forms.GroupBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' A VScrollBar can only be dragged up to Maximum minus LargeChange plus one, not to Maximum.
    ''' For example, with Maximum 100 and LargeChange 10 the user reaches 91. Any mapping from Value
    ''' onto a graph range has to allow for that.
    ''' </summary>
    Friend WithEvents VSBGraph As System.Windows.Forms.VScrollBar
    Friend WithEvents gbPort As System.Windows.Forms.GroupBox
    Friend WithEvents cbaA3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbaA2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbaA1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbaA0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbaB2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbaA5 As System.Windows.Forms.CheckBox
    Friend WithEvents cbC7 As System.Windows.Forms.CheckBox
    Friend WithEvents cbC6 As System.Windows.Forms.CheckBox
    Friend WithEvents cbC2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbC1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbC0 As System.Windows.Forms.CheckBox
    Friend WithEvents cbB2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbB1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbB0 As System.Windows.Forms.CheckBox
    Friend WithEvents cbA5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmdTypeC7 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusC7 As System.Windows.Forms.Button
    Friend WithEvents cmdTypeC6 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusC6 As System.Windows.Forms.Button
    Friend WithEvents cmdTypeC2 As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmdStatusC2 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusC1 As System.Windows.Forms.Button
    Friend WithEvents cmdTypeC1 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusC0 As System.Windows.Forms.Button
    Friend WithEvents cmdTypeC0 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmdTypeB2 As System.Windows.Forms.Button
    Friend WithEvents lbHidePanel As System.Windows.Forms.Label
    Friend WithEvents cmdPullUp As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' DateTimePicker.Value only accepts dates between MinDate and MaxDate. Assigning a value
    ''' outside that range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents logStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents logEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnPortReset As System.Windows.Forms.Button
    Friend WithEvents btnPortEdit As System.Windows.Forms.Button
    Friend WithEvents txtA0 As System.Windows.Forms.TextBox
    Friend WithEvents txtA1 As System.Windows.Forms.TextBox
    Friend WithEvents txtA3 As System.Windows.Forms.TextBox
    Friend WithEvents txtA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtA5 As System.Windows.Forms.TextBox
    Friend WithEvents txtC2 As System.Windows.Forms.TextBox
    Friend WithEvents txtC1 As System.Windows.Forms.TextBox
    Friend WithEvents txtC0 As System.Windows.Forms.TextBox
    Friend WithEvents txtB2 As System.Windows.Forms.TextBox
    Friend WithEvents txtB1 As System.Windows.Forms.TextBox
    Friend WithEvents txtB0 As System.Windows.Forms.TextBox
    Friend WithEvents txtC7 As System.Windows.Forms.TextBox
    Friend WithEvents txtC6 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtB2_Graph As System.Windows.Forms.TextBox
    Friend WithEvents txtA5_Graph As System.Windows.Forms.TextBox
    Friend WithEvents txtA3_Graph As System.Windows.Forms.TextBox
    Friend WithEvents txtA2_Graph As System.Windows.Forms.TextBox
    Friend WithEvents txtA1_Graph As System.Windows.Forms.TextBox
    Friend WithEvents txtA0_Graph As System.Windows.Forms.TextBox
    Friend WithEvents txtB2_BackColor As System.Windows.Forms.TextBox
    Friend WithEvents txtA5_BackColor As System.Windows.Forms.TextBox
    Friend WithEvents txtA3_BackColor As System.Windows.Forms.TextBox
    Friend WithEvents txtA2_BackColor As System.Windows.Forms.TextBox
    Friend WithEvents txtA1_BackColor As System.Windows.Forms.TextBox
    Friend WithEvents txtA0_BackColor As System.Windows.Forms.TextBox
    Friend WithEvents cbAutoScale As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cbVref As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSDcard As System.Windows.Forms.Button
    Friend WithEvents cmdResetErr As System.Windows.Forms.Button
    Friend WithEvents cmdRtbStop As System.Windows.Forms.Button
    Friend WithEvents lblMissData As System.Windows.Forms.Label
    Friend WithEvents gbStatus As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' ProgressBar.Value must lie between Minimum and Maximum, which are 0 and 100 by default. A
    ''' value outside that range throws ArgumentOutOfRangeException, so a derived reading has to be
    ''' clamped before it is assigned.
    ''' </summary>
    Friend WithEvents pbStrength As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStrength As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label

#Region "Training Board Parameters"
    ''' <summary>
    ''' Class-level Dim makes these fields Private to Form1 and shared by all its handlers. Integers
    ''' start at 0, Booleans at False, Strings and the Process reference at Nothing, the Double at 0
    ''' and Dates at the Date type's minimum value.
    ''' </summary>
    Dim graph_ready As Integer
    Dim update_graph As Boolean
    Dim modelTmp As String
    Dim device_mode As String
    Dim device_id As String
    Dim device_id_label As String
    Dim sw_version As String
    Dim hw_version As String
    ''' <summary>
    ''' The field stays Nothing until something assigns it, so reading a member through it before
    ''' then throws NullReferenceException.
    ''' </summary>
    Dim instance As Process
    Dim checksum_err_cnt As Integer
    Dim rxData_err As Integer
    Dim ComPortCount As Integer
    Dim AMCrCount As Integer
    Dim logFile_Timer As Integer
    Dim logGraph_Timer As Integer
    Dim txStream_Timer As Integer
    Dim System_Timer As Integer
    Dim pcPriority As Integer
    Dim portTimer As Integer
    Dim timer_cnt As Integer
    Dim timer_loop As Integer
    Dim max_len As Integer
    Dim rx_cnt As Integer
    Dim trigger_set As Integer
    Dim y1_temp0 As Double
    Dim logFile_set As Integer
    Dim logStr_cnt As Integer
    Dim logStr_tmp As Integer
    Dim Log_skip As Integer
    Dim mSecLog_cnt As Integer
    ''' <summary>
    ''' Until assigned, these Date fields compare earlier than any real timestamp. Comparisons or
    ''' differences taken against them before the first assignment give very large spans rather than
    ''' errors.
    ''' </summary>
    Dim Now_tmp As Date
    Dim Now_tmp2 As Date
    Dim TimeNow As Date
    Dim LogGraph_cnt As Integer
    Dim logMode_trigger As Integer
    Dim logMode_startTime As Boolean

#End Region

    ''' <summary>
    ''' P/Invoke import from gdi32.dll that copies an nWidth by nHeight block of pixels from the
    ''' source device context at nXSrc, nYSrc to the destination at nXDest, nYDest. The dwRop raster
    ''' operation decides how source and destination pixels combine, and the function returns False
    ''' when the copy fails. It is Public, so code outside the form can call it. A handle taken from
    ''' Graphics.GetHdc has to be passed back to ReleaseHdc afterwards, or that Graphics object
    ''' stays unusable.
    ''' </summary>
    Public Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean

End Class
