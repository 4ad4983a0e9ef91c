''' <summary>
''' Holds the program's shared state as public module members: word buffers for configuration,
''' real-time and calibration values, one serial port object, a Cmd record of pending request flags,
''' byte tables and fixed offsets and identity strings. Module members are reachable anywhere
''' without qualification and live for the whole run, so a write from any routine changes what every
''' other routine reads. Arrays declared without bounds start as Nothing and must be sized before
''' indexing, while the bounded ones exist from startup.
''' </summary>
Module Define
    Public ReadJZ As Boolean
    Public InitConfig As UInt16()
    Public IndataConfig As UInt16()
    Public ModConfig As UInt16()
    Public RealTimeData As UInt16()
    Public BitData As UInt16()
    Public Curve_Type As Byte
    Public Curve_Caption As String
    Public Curve_CommBox As System.Windows.Forms.ComboBox
    Public ReadWriteFlag As Byte
    Public Const Mode_Version As UInt16 = 10
    Public CRCL, CRCH As Byte '4 CRC校验 
    Public InData As UInt16()
    Public ModAddr As Byte '接收数据地址 
    Public Tmr_Rxd_Flag As Boolean
    Public Com_Hold As Boolean
    Public Com_Err As Boolean
    Public ComData_Err As Boolean
    Public OtherStrWord, OtherStrAsc, LabelStrWord As String '16进制表示数据
    Public MenuString As String
    Public OtherStrWordUcode, OtherStrAscUcode, LabelStrWordUcode, StrWordUcode, StrWord As String '16进制表示数据
    Public WorkNum As Byte '模块类型
    Public DelayDisplayTime As Byte
    Public Tag_treeview As Integer
    Public ZK_Num_HZ As Integer
    Public ZK_Num_OHZ As Integer
    Public ZK_Num_OASC As Integer
    Public ZK_Num_Label As Integer
    Public EventLog(,) As String
    Public GetName() As String
    Public GetActionName() As String
    Public GetValue() As String


    Public Enum Language As Integer
        简体中文 = 0
        英文 = 1
        其它 = 2
    End Enum

    ''' <summary>
    ''' The last member, 总数, equals 6, the count of the members before it (0 to 5), so it can size a
    ''' per-action array.
    ''' </summary>
    Public Enum Action As Byte
        跳闸停机 = 0
        跳闸 = 1
        警告 = 2
        闭锁 = 3
        指示 = 4
        无作用 = 5
        总数 = 6
    End Enum


    ''' <summary>
    ''' Each flag marks one pending request; in a new ComCmd the Booleans start False and
    ''' RemoteControl and WriteJZData start 0, so nothing is pending at startup.
    ''' </summary>
    Public Structure Cmd
        Dim RConfig As Boolean '读定值
        Dim WConfig As Boolean '写定值
        Dim RemoteControl As Byte 'RemoteControl远程控制
        Dim RData As Boolean '定时读数据
        Dim RModeConfig As Boolean '读定值
        Dim ClrEventLog As Boolean
        Dim ReadEventLog As Boolean
        Dim ReadAlarmOrEventLog As Boolean
        Dim ReadJZData As Boolean
        Dim WriteJZData As UInt32
    End Structure
    ''' <summary>
    ''' Cmd is a value type, so code must set fields on ComCmd itself; setting them on a local copy
    ''' leaves the shared flags unchanged.
    ''' </summary>
    Public ComCmd As Cmd
    '***************************************************
    '标定校准
    Public ExtraJZSJData As UInt16() '标定数据
    Public JZSJData As UInt16()
    Public JZDataBuf As UInt16()
    Public JZAdress As UInt16()
    Public FreqData As UInt16

    Public Config_TYPE As String = ""
    Public InitStr As String() = {"模块", "语言", "端口", "波特率", "技术员1", "技术员2", "工程师"}
    ''' <summary>
    ''' Bound 6 gives seven slots, indices 0 to 6, one for each of the seven labels in InitStr.
    ''' </summary>
    Public InitValue(6) As String
    ''' <summary>
    ''' Bounds (1, 1) make a 2 by 2 table of four strings.
    ''' </summary>
    Public OperatePW(1, 1) As String
    Public RemoteContorlFlag As Byte = 1
    Public CancelFlag As Byte = 1
    '***************************************************
    Public Const CONFIG_PY1 As Integer = 22
    Public Const CONFIG_PY2 As Integer = 55
    Public Const CONFIG_PY3 As Integer = 71
    Public Const CONFIG_PY4 As Integer = 71
    Public Const CONFIG_PY5 As Integer = 87
    Public Const CONFIG_PY6 As Integer = 97
    Public Const CONFIG_PY7 As Integer = 112
    Public Const CONFIG_PYMAX As Integer = 112

    Public Const MODULE_TYPE As Integer = 0
    Public Const MODULE_TYPE1 As Integer = 1
    Public Const MODULE_STR As String = "VCM100"

    Public Const MODULE_300S As String = "HMP300-S"
    Public Const MODULE_VERSION As String = "V1.0.0.1"
    Public Const MODULE_VER As String = "Ver1.0.0.1"

    ''' <summary>
    ''' All four JZ offsets are 23.
    ''' </summary>
    Public Const JZ_PY1 As Integer = 23
    Public Const JZ_PY2 As Integer = 23
    Public Const JZ_PY3 As Integer = 23
    Public Const JZ_PY4 As Integer = 23

    Public Const RealData_PY1 As Integer = 268

    Public ActionType As String()

    '*****************************************************
    Public OperatePower As Byte
    Public CloseForm As String
    Public USB_Com As Boolean
    Public YzCode As Byte
    '*****************************************************
    Public KeyName As String
    Public ContorlType As UInt16
    '******************************************************
    Public SensorIndex As Byte
    Public InputIndex As Byte
    '******************************************************
    Public ReturnFlag As Boolean
    '******************************************************
    Public LanguageNameStr As String
    Public LanguagePath As String
    Public WriteChinese As Boolean
    Public WriteOther As Boolean
    '*******************************************************
    Public Output_Frm_Num As Byte
    Public Input_Frm_Num As Byte
    Public Realay_define_Num As Byte
    Public Sensor_Frm_Num As Byte
    Public Bat_Frm_Num As Byte
    '*******************************************************
    Public WStrWordUcodeFlag As Boolean
    Public FirstConnect As Boolean '第一次连接上位机
    Public GetModule As Boolean ' 获取设备MODULE
    ''' <summary>
    ''' Bound 87 gives 88 bytes, indices 0 to 87.
    ''' </summary>
    Public LCD_Buffer(87) As Byte
    '为了实时曲线
    Public ByteNum As String = ""
    ''' <summary>
    ''' The port object is built at module initialization but stays closed until Open is called on
    ''' it, and this one instance is shared by the whole program.
    ''' </summary>
    Public COM As New System.IO.Ports.SerialPort()
    Public SpeedFlag As Boolean = True '是否发送速度
    Public JZFlag As Boolean = False
    ''' <summary>
    ''' Hzk is 1024 rows of 24 bytes, Ezk 246 rows of 12, Tzk 512 rows of 24 and Qzk 512 rows of 12,
    ''' all zeroed until filled.
    ''' </summary>
    Public Hzk(1023, 23) As Byte
    Public Ezk(245, 11) As Byte
    Public Tzk(511, 23) As Byte
    Public Qzk(511, 11) As Byte

    Public Sensor_Addr As UInt32
    Public Sensor_Addr1 As UInt32
    '*******************************************
    Public Wi, Si, Oi, Qi As Short
    Public WriteZiKuFlag As Boolean = True
    ''' <summary>
    ''' Both brushes are created once and shared, so they stay alive for the whole run.
    ''' </summary>
    Public LcdBackColor As New System.Drawing.SolidBrush(System.Drawing.Color.GreenYellow)
    Public LcdFontColor As New System.Drawing.SolidBrush(System.Drawing.Color.Black)
    Public Display_Str As Boolean = False '传感器状态下的两个菜单显示
    Public Display_Output_Costom As Boolean = False

End Module
