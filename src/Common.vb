''' <summary>
''' Talks to a device over a USB HID link or a serial port using Modbus-style frames, and provides
''' the bit, text and number helpers the forms use to show what comes back. OpenCom picks the link
''' from InitValue(2), and ReadWriteData then sends 8-byte requests, waits on Tmr_Rxd, checks
''' replies with Calc_CRC/ShiftR and unpacks the register words into InData. ReadModConfig chains
''' several such reads and moves the main form's progress bar. The module shares CRCH/CRCL, Com_Err,
''' Com_Hold and Tmr_Rxd_Flag between these routines, so a CRC must be reset before each Calc_CRC
''' run. ReadWords must fill StrWord before Get_Str_Name, Set_Str_Name and Str_sd can map characters
''' of 128 and above.
''' </summary>
Module Common

    ''' <summary>
    ''' Returns True when the link can be used. "USB" only closes any open serial port and sets
    ''' USB_Com; nothing is opened here. For a port name, an open port with the same name is kept, a
    ''' different one is closed and reopened, and a closed port is opened.
    ''' </summary>
    Public Function OpenCom() As Boolean
        On Error GoTo ErrHandler

        If InitValue(2) = "USB" Then
            If COM.IsOpen Then COM.Close()
            USB_Com = True
        Else
            USB_Com = False

            If COM.IsOpen Then
                If COM.PortName <> InitValue(2) Then
                    COM.Close()
                Else
                    Com_Err = False
                    Return True
                End If
            Else
                ' A port that already failed under this same name is not retried until the name
                ' changes. Without this, every call would try again and show the error box again.
                If Com_Err = True And COM.PortName = InitValue(2) Then
                    Return False
                End If
            End If

            ' A bad or busy name makes Open raise, which lands in ErrHandler and sets Com_Err for
            ' the check above.
            COM.PortName = InitValue(2)
            COM.Open()
        End If

        Com_Err = False
        Return True

ErrHandler:

        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Com_Err = True
        Return False
    End Function

    ''' <summary>
    ''' Reads the 16 bits as two's complement: 65535 gives -1, 32768 gives -32768, and 32767 stays
    ''' 32767.
    ''' </summary>
    Public Function Cint16(ByVal Data As UInt16) As Int16
        If Data >= 32768 Then
            Return Data - 65536
        Else
            Return CInt(Data)
        End If
    End Function

    ''' <summary>
    ''' Inverse of Cint16: -1 gives 65535, and values of 0 or more pass through unchanged.
    ''' </summary>
    Public Function Cuint16(ByVal Data As Int16) As UInt16
        If Data < 0 Then
            Return (65536 + Data)
        Else
            Return CUShort(Data)
        End If
    End Function

    ''' <summary>
    ''' Same reinterpretation for 32 bits: 4294967295 gives -1, 2147483648 gives -2147483648.
    ''' </summary>
    Public Function Cint32(ByVal Data As UInt32) As Integer
        If Data >= 2147483648 Then
            Return Data - 4294967296
        Else
            Return CInt(Data)
        End If
    End Function

    ''' <summary>
    ''' Inverse of Cint32: -2 gives 4294967294.
    ''' </summary>
    Public Function Cuint32(ByVal Data As Integer) As UInt32
        If Data < 0 Then
            Return (4294967296 + Data)
        Else
            Return CUInt(Data)
        End If
    End Function

    ''' <summary>
    ''' Only the first block (22 registers from 1000) must succeed; later blocks that fail just skip
    ''' their progress step, and the function still returns True. Where each block lands in InData
    ''' is decided by ReadWriteData from its start register, and only while ComCmd.RConfig or
    ''' RModeConfig is set.
    ''' </summary>
    Public Function ReadModConfig() As Boolean
        If OpenCom() = False Then Return False
        If InitValue(0) <> MODULE_STR And InitValue(0) <> MODULE_300S Then
            Return False
        End If

        If ReadWriteData(ModAddr, 3, 1000, 22, 0) = False Then
            Return False
        End If
        If ComCmd.WConfig = False Then FrmMain.ToolStripProgressBar1.Value = 20

        If ReadWriteData(ModAddr, 3, 1200, 33, 0) Then
            If ComCmd.WConfig = False Then FrmMain.ToolStripProgressBar1.Value = 40
        End If

        If ReadWriteData(ModAddr, 3, 1100, 16, 0) Then
            If ComCmd.WConfig = False Then FrmMain.ToolStripProgressBar1.Value = 60
        End If

        If ReadWriteData(ModAddr, 3, 1400, 16, 0) Then
            If ComCmd.WConfig = False Then FrmMain.ToolStripProgressBar1.Value = 80
        End If

        If ReadWriteData(ModAddr, 3, 1300, 10, 0) Then
            If ComCmd.WConfig = False Then FrmMain.ToolStripProgressBar1.Value = 100
        End If

        ' Extra block read only for the MODULE_300S model. The progress bar is already at 100
        ' here.
        If InitValue(0) = MODULE_300S Then
            If ReadWriteData(ModAddr, 3, 1116, 15, 0) Then '读取重载/非重载相关数据
                If ComCmd.WConfig = False Then FrmMain.ToolStripProgressBar1.Value = 100
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns True when the last packet's reply passes its CRC. Addr is the slave address on
    ''' serial, but over USB it is replaced by the rolling YzCode. ByteNum is the expected reply
    ''' length in bytes, and 0 means it is worked out from the function code. Function 3 reads
    ''' longer than one packet are split and their words are placed one after another in InData.
    ''' </summary>
    Public Function ReadWriteData(ByVal Addr As Byte, ByVal FunNum As Byte, ByVal StartAddr As UInt16, ByVal DataLeng As UInt16, Optional ByVal ByteNum As UInt16 = 0) As Boolean
        Dim ret As Boolean = False
        Dim DataBuffer As Byte()
        Dim R_DataNum As UInt16 = 0
        Dim I1 As UInt16 = 0
        Dim Datanum1 As UInt16
        Dim J1 As UInt16
        Dim Max_DataLeng As UInt16
        ' Counts failed attempts down across the whole call, not per packet. The inner loop gives
        ' up when it reaches 1.
        Dim Times As Byte = 3
        ' Offset in the reply where data bytes start: 3 after the address, function and byte-count
        ' bytes for function 3, 4 for function 5, and 2 for function 12.
        Dim Data_Fig As Byte = 3
        Dim STData As UInt16 = 0
        ' Remembers a caller-given 0, so the reply length is recomputed on every attempt and
        ' packet even after ByteNum has been filled in.
        Dim ByteNum_Auto As Boolean = (ByteNum = 0)

        On Error GoTo 50

        ' Stays set for the whole exchange and is cleared at label 50, which every path to the
        ' Return passes through.
        Com_Hold = True
        Do
            If USB_Com Then
                Max_DataLeng = 93            '每包最大数据长度
                ' Cycles 1 to 255 and never uses 0: at 255 it resets to 0 and is incremented to 1.
                ' It changes once per packet, not per retry.
                If YzCode = 255 Then YzCode = 0
                YzCode += 1
                Addr = YzCode
            Else
                Max_DataLeng = 120
            End If
            ' Example over serial: 200 registers go as a 120-register packet followed by an
            ' 80-register packet.
            If DataLeng > Max_DataLeng And FunNum = 3 Then
                Datanum1 = Max_DataLeng      '每包数据长度
            Else
                Datanum1 = DataLeng
            End If

            Do
                ret = False
                If Com_Err = True Then GoTo 50
                ' For function 3 the reply is 2 bytes per register plus 5 framing bytes, so 22
                ' registers expect 49 bytes, 44 of them data. Functions 5 and 6 expect an 8-byte
                ' echo, and 2 of its bytes are copied as one word.
                If ByteNum = 0 Or ByteNum_Auto Then
                    If FunNum = 3 Then
                        ByteNum = Datanum1 * 2 + 5
                        R_DataNum = ByteNum - 5
                        Data_Fig = 3
                    ElseIf FunNum = 5 Then
                        ByteNum = 8
                        R_DataNum = ByteNum - 6
                        Data_Fig = 4
                    ElseIf FunNum = 6 Then
                        ByteNum = 8
                        R_DataNum = ByteNum - 6
                        Data_Fig = 3
                    End If
                Else
                    ' A caller-given length sets the data start: function 12 data starts at byte
                    ' 2, so 4 framing bytes are subtracted; all other codes start at byte 3.
                    If FunNum = 12 Then
                        R_DataNum = ByteNum - 4
                        Data_Fig = 2
                    Else
                        R_DataNum = ByteNum - 5
                        Data_Fig = 3
                    End If
                End If
                ' The request is always 8 bytes: address, function, start register high/low
                ' (StartAddr + I1 for the current packet), count high/low, then the CRC low byte
                ' and high byte.
                ReDim DataBuffer(7)

                DataBuffer(0) = Addr
                DataBuffer(1) = FunNum
                DataBuffer(2) = (StartAddr + I1) >> 8
                DataBuffer(3) = (StartAddr + I1) And 255
                DataBuffer(4) = Datanum1 >> 8
                DataBuffer(5) = Datanum1 And 255

                ' Modbus CRC-16 starts at 0xFFFF and is accumulated in the shared CRCH/CRCL by
                ' Calc_CRC.
                CRCH = 255
                CRCL = 255
                Calc_CRC(DataBuffer(0))
                Calc_CRC(DataBuffer(1))
                Calc_CRC(DataBuffer(2))
                Calc_CRC(DataBuffer(3))
                Calc_CRC(DataBuffer(4))
                Calc_CRC(DataBuffer(5))
                DataBuffer(6) = CRCL
                DataBuffer(7) = CRCH

                If USB_Com Then
                    ' A non-zero WriteReport result goes on to wait for the reply. A zero result
                    ' jumps to 50 and the call fails without reading.
                    If USB_HID.WriteReport(DataBuffer) <> 0 Then GoTo AbortSend
                    GoTo 50
                Else
                    ' Both buffers are emptied before writing, so bytes left from an earlier
                    ' exchange cannot be taken as this reply.
                    COM.WriteTimeout = 2
                    COM.ReadTimeout = 1
                    COM.DiscardOutBuffer()
                    COM.DiscardInBuffer()
                    COM.Write(DataBuffer, 0, 8)
                End If

AbortSend:

                ' With no reply length known, the call fails right after sending and does not wait.
                If ByteNum = 0 Then GoTo 50
                ' The buffer is sized to exactly the expected reply, so the CRC positions below
                ' are the last two bytes.
                ReDim DataBuffer(ByteNum - 1)

                ' The tick sets Tmr_Rxd_Flag after one second. The wait loops call DoEvents so
                ' this Windows Forms timer can fire on the UI thread; without it the flag would
                ' never be set.
                Tmr_Rxd_Flag = False
                Tmr_Rxd.Interval = 1000
                Tmr_Rxd.Enabled = True
                If USB_Com Then
                    ' Ends on a report or on timeout. After a timeout the buffer holds whatever it
                    ' had, and the CRC check decides the attempt.
                    Do
                        If Tmr_Rxd_Flag Then Exit Do
                        If USB_HID.ReadReport(DataBuffer) = True Then Exit Do
                        Application.DoEvents()
                    Loop
                    Tmr_Rxd.Enabled = False
                Else

Avai:
                    ' Waits until exactly ByteNum bytes are queued. If more arrive, the count
                    ' never matches and the full second passes. With nothing queued after the
                    ' timeout, Read raises a timeout that On Error sends to label 50.
                    If COM.BytesToRead <> ByteNum Then
                        Application.DoEvents()
                        If Tmr_Rxd_Flag = False Then GoTo Avai
                    End If

                    Tmr_Rxd.Enabled = False
                    COM.Read(DataBuffer, 0, ByteNum)
                    COM.DiscardInBuffer()
                End If

                ' The CRC is recomputed over every byte but the last two and compared with them,
                ' low byte first.
                CRCH = 255
                CRCL = 255

                Dim bytecrc As UInt16
                For bytecrc = 0 To ByteNum - 3
                    Calc_CRC(DataBuffer(bytecrc))
                    Application.DoEvents()
                Next bytecrc

                STData = 0
                If DataBuffer(ByteNum - 2) = CRCL And DataBuffer(ByteNum - 1) = CRCH Then
                    If ComCmd.RConfig Or ComCmd.RModeConfig Then
                        ' The start register picks the InData offset. Config blocks resize InData
                        ' to 112 words, which drops anything beyond that from an earlier larger
                        ' read. ReDim Preserve keeps earlier contents, so separate blocks build up
                        ' in one array. Start registers 120 and 240, and any unlisted start, leave
                        ' the size alone and use offset 0.
                        Select Case StartAddr
                            Case 1000
                                ReDim Preserve InData(111)
                                STData = 0
                            Case 1200
                                ReDim Preserve InData(111)
                                STData = CONFIG_PY1
                            Case 1100
                                ReDim Preserve InData(111)
                                STData = CONFIG_PY2
                            Case 1400
                                ReDim Preserve InData(111)
                                STData = CONFIG_PY4
                            Case 1300
                                ReDim Preserve InData(111)
                                STData = CONFIG_PY5
                            Case 0
                                ReDim Preserve InData(391)
                                STData = 0
                            Case 120, 240
                                STData = 0
                            Case 1116
                                ReDim Preserve InData(111)
                                STData = CONFIG_PY6
                        End Select
                    Else
                        ' Outside the config modes the array is 398 words and data goes from index
                        ' I1.
                        ReDim Preserve InData(397)
                        STData = 0
                    End If
                    ' Each byte pair becomes one big-endian word, so 0x12, 0x34 give 0x1234. With
                    ' Data_Fig 3 the first pair, bytes 3 and 4, goes to InData(STData + I1). A
                    ' second packet has I1 = Max_DataLeng, so its words follow the first packet's.
                    For J1 = 0 To R_DataNum - 1 Step 2
                        InData(STData + J1 \ 2 + I1) = DataBuffer(J1 + Data_Fig)
                        InData(STData + J1 \ 2 + I1) = (InData(STData + J1 \ 2 + I1) << 8) + DataBuffer(J1 + Data_Fig + 1)
                    Next J1
                    ret = True
                End If

                ' A bad CRC or a timed-out reply resends the same packet while attempts remain.
                If ret = True Then Exit Do
                If Times <= 1 Then Exit Do
                Times -= 1
            Loop

            ' Only function 3 is split, and a packet that fails every attempt ends the read. ByteNum
            ' is cleared so the next packet's reply length is worked out from its own count.
            If ret = False Then Exit Do
            ' Functions 1, 5 and 6 are always a single exchange, and a read that fits in one
            ' packet is finished.
            If DataLeng <= Max_DataLeng Or FunNum = 1 Or FunNum = 5 Or FunNum = 6 Then Exit Do
            I1 += Max_DataLeng
            DataLeng -= Max_DataLeng
            ByteNum = 0
        Loop

50:

        ' ComData_Err mirrors the result for code that checks it after the call.
        If ret = False Then
            ComData_Err = True
        Else
            ComData_Err = False
        End If
        Com_Hold = False
        Return ret
    End Function

    ''' <summary>时间到</summary>
    Public WithEvents Tmr_Rxd As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Disables itself, so each Enabled = True gives exactly one timeout.
    ''' </summary>
    Public Sub Tmr_Rxd_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tmr_Rxd.Tick
        Tmr_Rxd_Flag = True
        Tmr_Rxd.Enabled = False
    End Sub

    ''' <summary>
    ''' Feeds one byte into the 16-bit CRC held as CRCH:CRCL. The byte is XORed into the low half,
    ''' then the value is shifted right eight times, XORing 0xA001 after each shift whose
    ''' shifted-out bit was 1. Example: 0xFFFF with byte 0x01 becomes 0xFFFE; its low bit is 0, so
    ''' the first step only shifts, giving 0x7FFF.
    ''' </summary>
    Public Sub Calc_CRC(ByVal Va As Byte) '计算CRC
        Dim I_Cont As Integer
        CRCL = CRCL Xor Va
        For I_Cont = 0 To 7
            If (CRCL And 1) = 1 Then
                ShiftR(CRCH, CRCL)
                CRCH = CRCH Xor &HA0
                CRCL = CRCL Xor 1
            Else
                ShiftR(CRCH, CRCL)
            End If
        Next I_Cont
    End Sub

    ''' <summary>
    ''' Shifts the 16-bit value VH:VL right by one: VH's low bit moves into VL's top bit, and VH's
    ''' top bit becomes 0. Example: 0x0100 becomes 0x0080.
    ''' </summary>
    Public Sub ShiftR(ByRef VH As Byte, ByRef VL As Byte)
        VL = VL \ 2
        If (VH And 1) = 1 Then
            VL = VL Or &H80
        End If
        VH = VH \ 2
    End Sub

    ''' <summary>
    ''' A language value of 0 uses the _C table, and any other value uses _E.
    ''' </summary>
    Public Function Info(ByVal inftxt As info_Text) As String     '取提示字符串
        If InitValue(1) = 0 Then
            Info = info_Text_C(inftxt)
        Else
            Info = info_Text_E(inftxt)
        End If
    End Function

    ''' <summary>
    ''' Replaces the 4-bit field starting at bit c with b and keeps the bits below c. Example:
    ''' a=0x1234, b=5, c=4 gives 0x120 + 5 = 0x125, shifted to 0x1250, plus the low 4 in 0x1254. A b
    ''' above 15 carries into the next field.
    ''' </summary>
    Public Function ValueSet(ByVal a As UInt16, ByVal b As UInt16, ByVal c As UInt16) As UInt16

        Dim mask As UInt16

        mask = 15
        mask = Not mask
        ValueSet = ((((a >> c) And mask) + b) << c) + (a Mod 2 ^ c)

    End Function

    ''' <summary>
    ''' Sets or clears one bit. Only the low 4 bits of b count, so b=17 acts on bit 1. Example:
    ''' a=0x0005, b=1, Checked gives 0x0007.
    ''' </summary>
    Public Function BitSet(ByVal Checked As Boolean, ByVal a As UInt16, ByVal b As UInt16) As UInt16
        BitSet = IIf(Checked, CUShort(a Or (1 << (b And 15))), CUShort(a And Not (1 << (b And 15))))
    End Function

    ''' <summary>
    ''' Bit bit1 of Bit chooses between the two switch images.
    ''' </summary>
    Public Sub DigitalDisplayN(ByRef Pbox As PictureBox, ByVal Bit As UInt16, ByVal bit1 As UInt16)
        If BitDataN(Bit, bit1) Then
            Pbox.Image = My.Resources.开关_合
        Else
            Pbox.Image = My.Resources.开关_断
        End If
    End Sub

    Public Sub LedDisplay(ByRef Pbox As PictureBox, ByVal Bit As UInt16)
        If BitState(Bit) Then
            Pbox.Image = My.Resources.Red_Light
        Else
            Pbox.Image = My.Resources.Red_Ulight
        End If
    End Sub

    ''' <summary>
    ''' D numbers bits across BitData, 16 per word, with the two bytes of each word swapped. Bits
    ''' 0-7 test word bits 8-15 and bits 8-15 test bits 0-7. Example: D=19 reads word 1, bit 11.
    ''' </summary>
    Public Function BitState(ByVal D As UInt16) As Boolean
        If (D Mod 16) < 8 Then
            BitState = IIf(((BitData(D \ 16) >> ((D Mod 16) + 8) And 1) = 1), True, False)
        Else
            BitState = IIf(((BitData(D \ 16) >> ((D Mod 16) - 8) And 1) = 1), True, False)
        End If
    End Function

    ''' <summary>
    ''' Color 1 is green, 2 is yellow, and any other value is red. The bit chooses the lit or unlit
    ''' image.
    ''' </summary>
    Public Sub LedDisplayN_3c(ByRef Pbox As PictureBox, ByVal Bit As UInt16, ByVal bit1 As UInt16, ByVal Color As UInt16)
        If BitDataN(Bit, bit1) Then
            If Color = 1 Then
                Pbox.Image = My.Resources.Green_Light
            ElseIf Color = 2 Then
                Pbox.Image = My.Resources.Yellow_Light
            Else
                Pbox.Image = My.Resources.Red_Light
            End If
        Else
            If Color = 1 Then
                Pbox.Image = My.Resources.Green_Ulight
            ElseIf Color = 2 Then
                Pbox.Image = My.Resources.Yellow_Ulight
            Else
                Pbox.Image = My.Resources.Red_Ulight
            End If
        End If
    End Sub

    Public Sub LedDisplayN_Red(ByRef Pbox As PictureBox, ByVal Bit As UInt16, ByVal bit1 As UInt16)
        If BitDataN(Bit, bit1) Then
            Pbox.Image = My.Resources.Red_Light
        Else
            Pbox.Image = My.Resources.Red_Ulight
        End If
    End Sub
    Public Sub LedDisplayN_Yellow(ByRef Pbox As PictureBox, ByVal Bit As UInt16, ByVal bit1 As UInt16)
        If BitDataN(Bit, bit1) Then
            Pbox.Image = My.Resources.Yellow_Light
        Else
            Pbox.Image = My.Resources.Yellow_Ulight
        End If
    End Sub
    Public Sub LedDisplayN_Green(ByRef Pbox As PictureBox, ByVal Bit As UInt16, ByVal bit1 As UInt16)
        If BitDataN(Bit, bit1) Then
            Pbox.Image = My.Resources.Green_Light
        Else
            Pbox.Image = My.Resources.Green_Ulight
        End If
    End Sub

    ''' <summary>
    ''' Button overload: sets BackgroundImage instead of Image.
    ''' </summary>
    Public Sub LedDisplayN_Green_L(ByRef Pbox As Button, ByVal Bit As UInt16, ByVal bit1 As UInt16)
        If BitDataN(Bit, bit1) Then
            Pbox.BackgroundImage = My.Resources.LED_Light_G
        Else
            Pbox.BackgroundImage = My.Resources.LED_Ulight_G
        End If
    End Sub

    Public Sub LedDisplayN_Green_L(ByRef Pbox As PictureBox, ByVal Bit As UInt16, ByVal bit1 As UInt16)
        If BitDataN(Bit, bit1) Then
            Pbox.Image = My.Resources.LED_Light_G
        Else
            Pbox.Image = My.Resources.LED_Ulight_G
        End If
    End Sub

    ''' <summary>
    ''' Only the low 4 bits of d1 count, so d1=17 tests bit 1.
    ''' </summary>
    Public Function BitDataN(ByVal D As UInt16, ByVal d1 As UInt16) As Boolean
        BitDataN = IIf(((D >> (d1 And 15)) And 1) = 1, True, False)
    End Function

    ''' <summary>
    ''' Only category 4 has names, taken from GetActionName at Num1 + 16. Any other category gives a
    ''' single space.
    ''' </summary>
    Public Function AlarmLogName(ByVal num As Byte, ByVal Num1 As Byte) As String    '取显示日志内容
        Select Case num '日志分类
            Case 4
                AlarmLogName = GetActionName(Num1 + 16)
            Case Else
                AlarmLogName = " "
        End Select

    End Function

    ''' <summary>
    ''' Only category 0 has names. Language 0 uses the first list and 1 uses the English list.
    ''' Another language value or a Num1 outside 0-11 gives an empty string, and other categories
    ''' give a single space.
    ''' </summary>
    Public Function EventLogName(ByVal num As Byte, ByVal Num1 As Byte) As String    '取显示日志内容
        Dim ret As String = ""
        Select Case num '日志分类
            Case 0
                If InitValue(1) = 0 Then
                    Select Case Num1
                        Case 0
                            ret = "半自动开机"
                        Case 1
                            ret = "半自动停机"
                        Case 2
                            ret = "自动开机"
                        Case 3
                            ret = "自动停机"
                        Case 4
                            ret = "发电合闸"
                        Case 5
                            ret = "发电分闸"

                        Case 6
                            ret = "重载1询问"
                        Case 7
                            ret = "重载2询问"
                        Case 8
                            ret = "重载3询问"
                        Case 9
                            ret = "非重要负载1脱扣"
                        Case 10
                            ret = "非重要负载2脱扣"
                        Case 11
                            ret = "非重要负载3脱扣"
                    End Select
                ElseIf InitValue(1) = 1 Then
                    Select Case Num1
                        Case 0
                            ret = "Semi Auto Start"
                        Case 1
                            ret = "Semi Auto Stop"
                        Case 2
                            ret = "Auto Start"
                        Case 3
                            ret = "Auto Stop"
                        Case 4
                            ret = "Gen Closed"
                        Case 5
                            ret = "Gen Opened"

                        Case 6
                            ret = "HC 1 Inquirer"
                        Case 7
                            ret = "HC 2 Inquirer"
                        Case 8
                            ret = "HC 3 Inquirer"
                        Case 9
                            ret = "Not Important 1 Trip"
                        Case 10
                            ret = "Not Important 2 Trip"
                        Case 11
                            ret = "Not Important 3 Trip"
                    End Select
                End If
            Case Else
                Return " "
        End Select
        EventLogName = ret

    End Function

    Public Sub ReadWords() '读取文本字库
        Dim a1 As String
        Dim fileNumber As Int16
        Dim title As String = ""
        Dim Read_Bz As Boolean = False
        Dim Read_End As Boolean
        Try
            a1 = Application.StartupPath & "\fonts.h"
            fileNumber = FreeFile()
            FileOpen(fileNumber, a1, OpenMode.Input)
            StrWord = ""
            ' Input reads comma- or line-delimited fields, so a comma in the file splits a line
            ' into separate fields.
            Do While Not EOF(fileNumber)
                My.Application.DoEvents()
                Input(fileNumber, title)
                If Read_End = False Then
                    If InStr(title, "/*") > 0 Then
                        Read_Bz = True
                    ElseIf Read_Bz Then
                        If InStr(title, "*/") > 0 Then
                            Read_Bz = False
                            Read_End = True
                            Exit Do
                        End If
                        StrWord = StrWord & Trim(title)
                    End If
                End If
            Loop
            FileClose(fileNumber)
        Catch ex As Exception
            MsgBox(Info(info_Text.字库不正确_请与厂家联系), MsgBoxStyle.Critical)
            FileClose(fileNumber)
        End Try
    End Sub

    ''' <summary>
    ''' Drops the first 4 characters of the table entry, so each entry must be at least that long.
    ''' </summary>
    Public Function OutItemStr(ByVal data As UInt16) As String
        If InitValue(1) = 0 Then
            OutItemStr = Output_C(data).Substring(4)
        Else
            OutItemStr = Output_E(data).Substring(4)
        End If
    End Function

    ''' <summary>
    ''' Drops the first 3 characters. Any failure, such as an index out of range or a short entry,
    ''' falls back to entry 0.
    ''' </summary>
    Public Function DInItemStr(ByVal data As UInt16) As String
        Try
            If InitValue(1) = 0 Then
                DInItemStr = Input_C(data).Substring(3)
            Else
                DInItemStr = Input_E(data).Substring(3)
            End If

        Catch ex As Exception
            If InitValue(1) = 0 Then
                DInItemStr = Input_C(0).Substring(3)
            Else
                DInItemStr = Input_E(0).Substring(3)
            End If

        End Try
    End Function

    ''' <summary>
    ''' Scales Sec by multiple and chooses a format by size. 45 gives "45s", 120 gives "2min ", 125
    ''' gives "2min 5s", 3605 gives "1h 5s", 3725 gives "1h 2min 5s", and 90061 gives "1d 1h 1min
    ''' 1s". Zero parts are dropped below a day but always shown at a day or more. Fractions stay in
    ''' the seconds part, so Sec 3 with multiple 0.5 gives "1.5s".
    ''' </summary>
    Public Function DisTime(ByVal Sec As UInt32, Optional ByVal multiple As Decimal = 1) As String
        Dim Temp As Decimal = Sec * multiple

        If Temp < 60 Then
            Return Temp & "s"
        ElseIf Temp < 3600 Then
            If (Temp) Mod 60 = 0 Then
                Return (Int(Temp) \ 60) & "min "
            Else
                Return (Int(Temp) \ 60) & "min " & Decimal.Remainder(Temp, 60) & "s"
            End If
        ElseIf Temp < 86400 Then
            If (Int(Temp Mod 3600) \ 60) = 0 Then
                If (Temp Mod 3600) Mod 60 = 0 Then
                    Return (Int(Temp) \ 3600) & "h "
                Else
                    Return (Int(Temp) \ 3600) & "h " & Decimal.Remainder(Temp, 3600) Mod 60 & "s"
                End If
            Else
                If (Temp Mod 3600) Mod 60 = 0 Then
                    Return (Int(Temp) \ 3600) & "h " & Int(Decimal.Remainder(Temp, 3600)) \ 60 & "min "
                Else
                    Return (Int(Temp) \ 3600) & "h " & Int(Decimal.Remainder(Temp, 3600)) \ 60 & "min " & Decimal.Remainder(Temp, 3600) Mod 60 & "s"
                End If
            End If
        Else
            Return (Int(Temp) \ 86400) & "d " & Int(Temp Mod 86400) \ 3600 & "h " & Int((Temp Mod 86400) Mod 3600) \ 60 & "min " & ((Temp Mod 86400) Mod 3600) Mod 60 & "s"
        End If
    End Function

    ''' <summary>
    ''' Applies the language to the form and then to each of its MDI children, and passes any
    ''' exception on to the caller.
    ''' </summary>
    Public Sub changeLanguage(ByVal languageName As String, ByVal frm As System.Windows.Forms.Form)
        Try
            LanguageHelper.SetLanguage(languageName, frm)
            For Each f As System.Windows.Forms.Form In frm.MdiChildren
                LanguageHelper.SetLanguage(languageName, f)
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Model and port are set to fixed values here and not read from the settings. A blank language
    ''' or update value falls back to "0", a blank first operator password to "9600".
    ''' </summary>
    Public Sub ReadInitValue()
        InitValue(0) = MODULE_STR
        InitValue(1) = My.Settings.Languange
        InitValue(2) = "USB"
        InitValue(3) = My.Settings.Technician1
        InitValue(4) = My.Settings.Technician2
        InitValue(5) = My.Settings.Engineer
        InitValue(6) = My.Settings.Update

        InitValue(0) = IIf(InitValue(0) = "", "HMP300", InitValue(0))
        InitValue(1) = IIf(InitValue(1) = "", "0", InitValue(1))
        InitValue(2) = IIf(InitValue(2) = "", "USB", InitValue(2))
        InitValue(3) = IIf(InitValue(3) = "", "9600", InitValue(3))
        InitValue(6) = IIf(InitValue(6) = "", "0", InitValue(6))

        ' OperatePW(0, 0) and (0, 1) take the two technician settings, and OperatePW(1, 0) takes
        ' the engineer setting.
        OperatePW(0, 0) = InitValue(3)
        OperatePW(0, 1) = InitValue(4)
        OperatePW(1, 0) = InitValue(5)

        If OperatePW(0, 0) Is Nothing Then OperatePW(0, 0) = ""
        If OperatePW(0, 1) Is Nothing Then OperatePW(0, 1) = ""
        If OperatePW(1, 0) Is Nothing Then OperatePW(1, 0) = ""
    End Sub

    ''' <summary>
    ''' Writes InitValue entries 1-6 back to user settings and persists them. ModName is stored from
    ''' MODULE_STR, not from InitValue(0).
    ''' </summary>
    Public Sub SaveConfig()
        My.Settings.ModName = MODULE_STR
        My.Settings.Languange = InitValue(1)
        My.Settings.COM = InitValue(2)
        My.Settings.Technician1 = InitValue(3)
        My.Settings.Technician2 = InitValue(4)
        My.Settings.Engineer = InitValue(5)
        My.Settings.Update = InitValue(6)
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Decodes a name kept in 10 words from str_Num in InitConfig (0), ModConfig (1) or
    ''' IndataConfig (other). Each word's bytes are swapped, so the stored low byte is the first
    ''' character. A byte below 250 is a Chr character. A byte of 250 or more is a lead: (lead -
    ''' 250) * 256 plus the next byte is a zero-based index into StrWord. The result is trimmed.
    ''' </summary>
    Public Function Get_Str_Name(ByVal str_Num As Int32, Optional ByVal Config_flag As Byte = 0) As String
        Dim J1 As Byte = 0
        Dim Int16_Data As UInt16 = 0
        Dim Not_Word As UInt16 = 0
        Dim tptext As String = ""
        Dim indata As UInt16 = 0
        Dim str_data As UInt16 = 0

Loop_Strr:
        Select Case Config_flag
            Case 0
                indata = InitConfig(str_Num + J1)
            Case 1
                indata = ModConfig(str_Num + J1)
            Case Else
                indata = IndataConfig(str_Num + J1)
        End Select
        Int16_Data = (indata And 255) * 256 + (indata >> 8)

        If Not_Word = 0 Then
            ' 64000 is 250 * 256, so this means the first byte is a lead and its partner is in the
            ' same word. Example: stored 0x05FA swaps to 0xFA05, giving index 5, the 6th character
            ' of StrWord.
            If Int16_Data >= 64000 Then
                indata = (Int16_Data >> 8) - 250
                indata = CUShort(indata * 256) + (Int16_Data And 255)
                tptext = tptext & Mid(StrWord, indata + 1, 1)

            Else
                tptext = tptext & Chr(Int16_Data >> 8)
                ' A lead in the second half is kept in Not_Word and paired with the first byte of
                ' the next word.
                If (Int16_Data And 255) >= 250 Then
                    Not_Word = Int16_Data And 255
                Else
                    tptext = tptext & Chr(Int16_Data And 255)
                    Not_Word = 0
                End If
            End If
        Else
            str_data = Not_Word - 250
            str_data = CUShort(str_data * 256) + (Int16_Data >> 8)
            tptext = tptext & Mid(StrWord, str_data + 1, 1)
            If (Int16_Data And 255) >= 250 Then
                Not_Word = Int16_Data And 255
            Else
                tptext = tptext & Chr(Int16_Data And 255)
                Not_Word = 0
            End If
        End If
        J1 += 1
        ' Exactly 10 words are read. A lead left in the last word's second byte is dropped.
        If J1 > 9 Then GoTo Exit_Str
        GoTo Loop_Strr

Exit_Str:
        Return Trim(tptext)

    End Function

    ''' <summary>
    ''' Inverse of Get_Str_Name: encodes the trimmed text into 10 words and pads with spaces. Bytes
    ''' of 0-255 fit inside &amp;H1FF, which marks "no byte pending". Characters of 128 and above,
    ''' or with negative Asc, are looked up in StrWord and stored as lead (index &gt;&gt; 8) + 250
    ''' and a low byte. One that is not found becomes two spaces. Example: "AB" gives 0x4241 and
    ''' then nine 0x2020 words.
    ''' </summary>
    Public Sub Set_Str_Name(ByVal str_Num As Int32, ByVal str As String, Optional ByVal Indata_fig As Byte = 0)
        Dim I1 As UInt16
        Dim indata As String = ""
        Dim str_data As UInt16
        Dim Low_Byte As UInt16 = &H1FF
        Dim Next_Byte As UInt16 = &H1FF
        Dim Word_Num As UInt16 = 0

        If Len(str) > 0 Then
            str = str.Trim
            For I1 = 1 To Len(str)
                indata = Mid(str, I1, 1)
                If Asc(indata) >= 128 Or Asc(indata) < 0 Then
                    str_data = InStr(StrWord, indata, CompareMethod.Text)
                    If str_data = 0 Then
                        str_data = 32
                        Next_Byte = 32

                    Else
                        str_data -= 1
                        Next_Byte = CUShort(str_data And 255)
                        str_data = CUShort((str_data >> 8) + 250)
                    End If
                Else
                    str_data = Asc(indata)
                    Next_Byte = &H1FF
                End If

                ' With no first byte pending, this character's first byte starts the word. A
                ' two-byte character then completes the word at once with its second byte.
                If Low_Byte = &H1FF Then
                    Low_Byte = str_data
                    str_data = Next_Byte
                    Next_Byte = &H1FF
                End If
                If str_data <> &H1FF Then
                    ' In the 10th word a lead byte is replaced by a space, because its partner
                    ' would not fit.
                    If Word_Num = 9 Then
                        If str_data >= 250 Then str_data = 32
                    End If

                    Select Case Indata_fig
                        Case 0
                            InitConfig(str_Num + Word_Num) = (str_data << 8) + Low_Byte
                        Case 1
                            ModConfig(str_Num + Word_Num) = (str_data << 8) + Low_Byte
                        Case Else
                            IndataConfig(str_Num + Word_Num) = (str_data << 8) + Low_Byte
                    End Select

                    If Word_Num >= 9 Then Exit Sub

                    Low_Byte = Next_Byte
                    str_data = &H1FF
                    Next_Byte = &H1FF

                    Word_Num += 1
                End If

            Next I1
            ' A pending first byte is written with a space after it, and the remaining words are
            ' filled with 0x2020.
            If Low_Byte = &H1FF Then Low_Byte = 32
            str_data = 32
            Next_Byte = 32


            For Word_Num = Word_Num To 9
                Select Case Indata_fig
                    Case 0
                        InitConfig(str_Num + Word_Num) = (str_data << 8) + Low_Byte
                    Case 1
                        ModConfig(str_Num + Word_Num) = (str_data << 8) + Low_Byte
                    Case Else
                        IndataConfig(str_Num + Word_Num) = (str_data << 8) + Low_Byte
                End Select

                Low_Byte = 32
            Next Word_Num


        Else
            ' An empty string blanks all ten words to two spaces each.
            For I1 = 0 To 9
                Select Case Indata_fig
                    Case 0
                        InitConfig(str_Num + I1) = &H2020
                    Case 1
                        ModConfig(str_Num + I1) = &H2020
                    Case Else
                        IndataConfig(str_Num + I1) = &H2020
                End Select

            Next I1
        End If
    End Sub

    ''' <summary>
    ''' Keeps characters of code 0-128 and those found in StrWord, and drops the rest. When
    ''' Display_Bool is set, the dropped characters are shown in a message box.
    ''' </summary>
    Public Function Str_sd(ByVal Name_Costom As String, Optional ByVal Display_Bool As Boolean = True) As String
        Dim J2 As Integer
        Dim indata As String = ""
        Dim strre As String = ""
        Dim strre1 As String = ""

        For J2 = 1 To Len(Name_Costom)
            indata = Mid(Name_Costom, J2, 1)
            If indata = "" Then Continue For
            If Asc(indata) < 0 Or Asc(indata) > 128 Then
                If InStr(StrWord, indata, CompareMethod.Text) = 0 Then
                    strre = strre & indata
                Else
                    strre1 = strre1 & indata
                End If
            Else
                strre1 = strre1 & indata
            End If

        Next J2

        If Len(strre) > 0 And Display_Bool = True Then
            MsgBox(" <" & strre & ">" & Info(info_Text.字符不存在_请选用其它字符), MsgBoxStyle.Information)
        End If

        Return strre1
    End Function

    ''' <summary>
    ''' Types 1-3 treat 32767 and 32766 as no reading and show placeholders, while types 5-7 use
    ''' 32767 and 65535. Type 2 is signed: 65526 gives "-10°C,14°F". Type 1 value 250 gives
    ''' "250kPa,2.50Bar,36.25Psi". Types 6 and 7 divide by 10 and by 100, and any unknown type gives
    ''' "".
    ''' </summary>
    Public Function Get_Sensor_DisData(ByVal Config_Sensor_Num As UInt16, ByVal Data_Num As UInt16) As String
        Select Case Config_Sensor_Num
            Case 2  '温度
                If Data_Num = 32767 Then        '没有传感器
                    Get_Sensor_DisData = "++++°C,++++°F"
                ElseIf Data_Num = 32766 Then    '还没采到数据
                    Get_Sensor_DisData = "####°C,####°F"
                Else
                    Get_Sensor_DisData = CStr(Cint16(Data_Num)) & "°C," & Format(32 + (Cint16(Data_Num) * 1.8), "###") & "°F"
                End If
            Case 1  '压力
                If Data_Num = 32767 Then        '没有传感器
                    Get_Sensor_DisData = "++++kPa,++++Bar,++++Psi"
                ElseIf Data_Num = 32766 Then    '还没采到数据
                    Get_Sensor_DisData = "####kPa,####Bar,####Psi"
                Else
                    Get_Sensor_DisData = (Data_Num) & "kPa," & Format(Data_Num / 100, "0.00") & "Bar," & Format(Data_Num * 0.145, "0.00") & "Psi"
                End If
            Case 3  '燃油
                If Data_Num = 32767 Then        '没有传感器
                    Get_Sensor_DisData = "++++%"
                ElseIf Data_Num = 32766 Then    '还没采到数据
                    Get_Sensor_DisData = "####%"
                Else
                    Get_Sensor_DisData = (Data_Num) & "%"
                End If
            Case 5
                If Data_Num = 32767 Then
                    Get_Sensor_DisData = "+ + +"
                ElseIf Data_Num = 65535 Then
                    Get_Sensor_DisData = "x x x"
                Else
                    Get_Sensor_DisData = (Data_Num)
                End If
            Case 6
                If Data_Num = 32767 Then
                    Get_Sensor_DisData = "+ + +"
                ElseIf Data_Num = 65535 Then
                    Get_Sensor_DisData = "x x x"
                Else
                    Get_Sensor_DisData = Format(Data_Num / 10, "#0.0")
                End If

            Case 7
                If Data_Num = 32767 Then
                    Get_Sensor_DisData = "+ + +"
                ElseIf Data_Num = 65535 Then
                    Get_Sensor_DisData = "x x x"
                Else
                    Get_Sensor_DisData = Format(Data_Num / 100, "#0.00")
                End If

            Case Else
                Get_Sensor_DisData = ""
        End Select

    End Function

    ''' <summary>
    ''' Widens the drop-down to fit the widest trimmed item, but never narrows it below its current
    ''' width. A non-String item raises a cast error, and the catch then keeps the widest width
    ''' found so far.
    ''' </summary>
    Public Sub SetCombobox_DroplistWidth(ByVal Com As ComboBox)
        Dim maxDropDownWidth As Int16 = Com.DropDownWidth
        Dim itemWidth As Int16 = 0
        Dim fnt As Font = Com.Font
        Dim g As Graphics = Com.CreateGraphics()
        ' Scrollbar width is added only when there are more items than MaxDropDownItems, which is
        ' when the list scrolls.
        Dim IScroll As Integer = IIf(Com.Items.Count > Com.MaxDropDownItems, SystemInformation.VerticalScrollBarWidth, 0)

        Try
            For Each obj As String In Com.Items
                If (Not obj Is Nothing) Then
                    ' measure the string
                    itemWidth = g.MeasureString(obj.ToString().Trim(), fnt).Width + IScroll

                    ' find no of iterms with max size and include the scrollbar width.....

                    If maxDropDownWidth < itemWidth Then
                        maxDropDownWidth = itemWidth
                    End If
                End If
            Next
            Com.DropDownWidth = maxDropDownWidth

        Catch ex As Exception
            '回复默认
            Com.DropDownWidth = maxDropDownWidth
        Finally
            g.Dispose()
        End Try

    End Sub

End Module
