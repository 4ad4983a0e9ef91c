''' <summary>
''' Fills four module-level lookup arrays that the rest of the program reads by slot number: alarm
''' names (GetActionName), parameter labels (GetName), factory default parameter values (InitConfig)
''' and per-alarm action codes (ActionType). The two name tables are built in Chinese when
''' InitValue(1) is 0 and in English when it is 1. InitValue must therefore be loaded before
''' AlarmName or Fun_Name_init runs, and they must run again after the language changes.
''' GetActionName and ActionType both have 144 slots arranged as nine groups of 16. GetName and
''' InitConfig both have 112 slots, split into sections whose start indices come from the CONFIG_PY
''' constants. Each routine reallocates its array with ReDim, so earlier contents are discarded on
''' every call.
''' </summary>
Module Initial_Value
    ''' <summary>
    ''' Rebuilds GetActionName as nine 16-slot groups. Group 0 (slots 0-15) holds the common alarm,
    ''' warn and trip entries, and groups 1 to 8 fill slots 16 to 143. A value of InitValue(1) other
    ''' than 0 or 1 matches neither branch, so all 144 slots stay Nothing after the ReDim.
    ''' </summary>
    Public Sub AlarmName()
        '报警1
        Dim pos As Integer = 0 '基地址，减少代码量
        ' ReDim without Preserve drops the old array, so every slot starts as Nothing and any slot
        ' a branch does not assign stays Nothing.
        ReDim GetActionName(143) '144字节
        ' In the Chinese branch pos never moves from 0; groups 1 to 8 take their text from enums
        ' rather than from literals.
        If (InitValue(1) = 0) Then '中文
            GetActionName(pos + 0) = "公共报警"
            GetActionName(pos + 1) = "公共警告报警"
            GetActionName(pos + 2) = "公共跳闸报警"
            GetActionName(pos + 3) = "Reserved"
            GetActionName(pos + 4) = "Reserved"
            GetActionName(pos + 5) = "Reserved"
            GetActionName(pos + 6) = "Reserved"
            GetActionName(pos + 7) = "Reserved"
            GetActionName(pos + 8) = "Reserved"
            GetActionName(pos + 9) = "Reserved"
            GetActionName(pos + 10) = "Reserved"
            GetActionName(pos + 11) = "Reserved"
            GetActionName(pos + 12) = "Reserved"
            GetActionName(pos + 13) = "Reserved"
            GetActionName(pos + 14) = "Reserved"
            GetActionName(pos + 15) = "Reserved"

            ' Each pass fills one slot in each of groups 1 to 8: group g takes the name of the
            ' JianKong g member whose value is i, so the enums' numeric values decide the slots.
            ' For example, i = 3 writes slot 19 from JianKong1 and slot 131 from JianKong8.
            ' Enum.GetName returns Nothing when no member has value i, so a gap in an enum leaves
            ' that slot Nothing rather than "Reserved".
            For i As Integer = 0 To 15
                GetActionName(16 + i) = [Enum].GetName(GetType(Mod_Enum.JianKong1), i)
                GetActionName(32 + i) = [Enum].GetName(GetType(Mod_Enum.JianKong2), i)
                GetActionName(48 + i) = [Enum].GetName(GetType(Mod_Enum.JianKong3), i)
                GetActionName(64 + i) = [Enum].GetName(GetType(Mod_Enum.JianKong4), i)
                GetActionName(80 + i) = [Enum].GetName(GetType(Mod_Enum.JianKong5), i)
                GetActionName(96 + i) = [Enum].GetName(GetType(Mod_Enum.JianKong6), i)
                GetActionName(112 + i) = [Enum].GetName(GetType(Mod_Enum.JianKong7), i)
                GetActionName(128 + i) = [Enum].GetName(GetType(Mod_Enum.JianKong8), i)
            Next
        ElseIf (InitValue(1) = 1) Then '英文
            ' The English branch writes literal strings only; slots 0 to 2 carry the same common
            ' alarm, warn and trip meanings as in the Chinese branch.
            GetActionName(pos + 0) = "Common Alarm"
            GetActionName(pos + 1) = "Common Warn"
            GetActionName(pos + 2) = "Common Trip"
            GetActionName(pos + 3) = "Reserved"
            GetActionName(pos + 4) = "Reserved"
            GetActionName(pos + 5) = "Reserved"
            GetActionName(pos + 6) = "Reserved"
            GetActionName(pos + 7) = "Reserved"
            GetActionName(pos + 8) = "Reserved"
            GetActionName(pos + 9) = "Reserved"
            GetActionName(pos + 10) = "Reserved"
            GetActionName(pos + 11) = "Reserved"
            GetActionName(pos + 12) = "Reserved"
            GetActionName(pos + 13) = "Reserved"
            GetActionName(pos + 14) = "Reserved"
            GetActionName(pos + 15) = "Reserved"

            ' pos steps by 16 before each group, so the groups start at 16, 32, 48, 64, 80, 96,
            ' 112 and 128. The last group ends at 128 + 15 = 143, the top of the array. Group 1
            ' (16-31) holds trip names; for example, slot 16 + 10 = 26 is "Reverse Power Trip".
            pos = 16
            GetActionName(pos + 0) = "Over Volt Trip"
            GetActionName(pos + 1) = "Under Volt Trip"
            GetActionName(pos + 2) = "Loss Of Phase Trip"
            GetActionName(pos + 3) = "Phase Sequence Wrong"
            GetActionName(pos + 4) = "Over Frequency Trip"
            GetActionName(pos + 5) = "Under Frequency Trip"
            GetActionName(pos + 6) = "Over Current"
            GetActionName(pos + 7) = "Differential Trip"
            GetActionName(pos + 8) = "Over Power Trip"
            GetActionName(pos + 9) = "Reserved"
            GetActionName(pos + 10) = "Reverse Power Trip"
            GetActionName(pos + 11) = "Reserved"
            GetActionName(pos + 12) = "Reserved"
            GetActionName(pos + 13) = "Reserved"
            GetActionName(pos + 14) = "Reserved"
            GetActionName(pos + 15) = "Reserved"

            ' Group 2 (32-47) holds warning names in a different order from the trips.
            ' Differential is at +7 among trips (slot 23) but at +6 among warnings (slot 38), so a
            ' trip slot cannot be turned into its warning slot by adding 16.
            pos += 16
            GetActionName(pos + 0) = "Over Volt Warn"
            GetActionName(pos + 1) = "Under Volt Warn"
            GetActionName(pos + 2) = "Reserved"
            GetActionName(pos + 3) = "Reserved"
            GetActionName(pos + 4) = "Over Frequency Warn"
            GetActionName(pos + 5) = "Under Frequency Warn"
            GetActionName(pos + 6) = "Differential Warn"
            GetActionName(pos + 7) = "Over Current Warn"
            GetActionName(pos + 8) = "Reserved"
            GetActionName(pos + 9) = "Over Power Warn"
            GetActionName(pos + 10) = "Reserved"
            GetActionName(pos + 11) = "Reverse Power Warn"
            GetActionName(pos + 12) = "Over Current Pre-alarm"
            GetActionName(pos + 13) = "Reserved"
            GetActionName(pos + 14) = "Reserved"
            GetActionName(pos + 15) = "Reserved"

            ' Groups 3 to 6 (slots 48-111) are all "Reserved" in English.
            pos += 16
            GetActionName(pos + 0) = "Reserved"
            GetActionName(pos + 1) = "Reserved"
            GetActionName(pos + 2) = "Reserved"
            GetActionName(pos + 3) = "Reserved"
            GetActionName(pos + 4) = "Reserved"
            GetActionName(pos + 5) = "Reserved"
            GetActionName(pos + 6) = "Reserved"
            GetActionName(pos + 7) = "Reserved"
            GetActionName(pos + 8) = "Reserved"
            GetActionName(pos + 9) = "Reserved"
            GetActionName(pos + 10) = "Reserved"
            GetActionName(pos + 11) = "Reserved"
            GetActionName(pos + 12) = "Reserved"
            GetActionName(pos + 13) = "Reserved"
            GetActionName(pos + 14) = "Reserved"
            GetActionName(pos + 15) = "Reserved"

            pos += 16
            GetActionName(pos + 0) = "Reserved"
            GetActionName(pos + 1) = "Reserved"
            GetActionName(pos + 2) = "Reserved"
            GetActionName(pos + 3) = "Reserved"
            GetActionName(pos + 4) = "Reserved"
            GetActionName(pos + 5) = "Reserved"
            GetActionName(pos + 6) = "Reserved"
            GetActionName(pos + 7) = "Reserved"
            GetActionName(pos + 8) = "Reserved"
            GetActionName(pos + 9) = "Reserved"
            GetActionName(pos + 10) = "Reserved"
            GetActionName(pos + 11) = "Reserved"
            GetActionName(pos + 12) = "Reserved"
            GetActionName(pos + 13) = "Reserved"
            GetActionName(pos + 14) = "Reserved"
            GetActionName(pos + 15) = "Reserved"

            pos += 16
            GetActionName(pos + 0) = "Reserved"
            GetActionName(pos + 1) = "Reserved"
            GetActionName(pos + 2) = "Reserved"
            GetActionName(pos + 3) = "Reserved"
            GetActionName(pos + 4) = "Reserved"
            GetActionName(pos + 5) = "Reserved"
            GetActionName(pos + 6) = "Reserved"
            GetActionName(pos + 7) = "Reserved"
            GetActionName(pos + 8) = "Reserved"
            GetActionName(pos + 9) = "Reserved"
            GetActionName(pos + 10) = "Reserved"
            GetActionName(pos + 11) = "Reserved"
            GetActionName(pos + 12) = "Reserved"
            GetActionName(pos + 13) = "Reserved"
            GetActionName(pos + 14) = "Reserved"
            GetActionName(pos + 15) = "Reserved"

            pos += 16
            GetActionName(pos + 0) = "Reserved"
            GetActionName(pos + 1) = "Reserved"
            GetActionName(pos + 2) = "Reserved"
            GetActionName(pos + 3) = "Reserved"
            GetActionName(pos + 4) = "Reserved"
            GetActionName(pos + 5) = "Reserved"
            GetActionName(pos + 6) = "Reserved"
            GetActionName(pos + 7) = "Reserved"
            GetActionName(pos + 8) = "Reserved"
            GetActionName(pos + 9) = "Reserved"
            GetActionName(pos + 10) = "Reserved"
            GetActionName(pos + 11) = "Reserved"
            GetActionName(pos + 12) = "Reserved"
            GetActionName(pos + 13) = "Reserved"
            GetActionName(pos + 14) = "Reserved"
            GetActionName(pos + 15) = "Reserved"

            ' Group 7 (112-127): outputs 1 to 4 take slots 112 to 115, and the rest of the group
            ' is reserved.
            pos += 16
            GetActionName(pos + 0) = "Output 1"
            GetActionName(pos + 1) = "Output 2"
            GetActionName(pos + 2) = "Output 3"
            GetActionName(pos + 3) = "Output 4"
            '----------------以上已使用-----------------------------
            GetActionName(pos + 4) = "Reserved"
            GetActionName(pos + 5) = "Reserved"
            GetActionName(pos + 6) = "Reserved"
            GetActionName(pos + 7) = "Reserved"
            GetActionName(pos + 8) = "Reserved"
            GetActionName(pos + 9) = "Reserved"
            GetActionName(pos + 10) = "Reserved"
            GetActionName(pos + 11) = "Reserved"
            GetActionName(pos + 12) = "Reserved"
            GetActionName(pos + 13) = "Reserved"
            GetActionName(pos + 14) = "Reserved"
            GetActionName(pos + 15) = "Reserved"

            '----------联动------------
            pos += 16
            ' Group 8 (128-143) is entirely "Reserved"; it fills the last 16 slots, so the English
            ' branch leaves no index up to 143 as Nothing.
            GetActionName(pos + 0) = "Reserved"
            GetActionName(pos + 1) = "Reserved"
            GetActionName(pos + 2) = "Reserved"
            GetActionName(pos + 3) = "Reserved"
            GetActionName(pos + 4) = "Reserved"
            GetActionName(pos + 5) = "Reserved"
            GetActionName(pos + 6) = "Reserved"
            GetActionName(pos + 7) = "Reserved"
            GetActionName(pos + 8) = "Reserved"
            GetActionName(pos + 9) = "Reserved"
            GetActionName(pos + 10) = "Reserved"
            GetActionName(pos + 11) = "Reserved"
            GetActionName(pos + 12) = "Reserved"
            GetActionName(pos + 13) = "Reserved"
            GetActionName(pos + 14) = "Reserved"
            GetActionName(pos + 15) = "Reserved"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds GetName, the parameter label table, in the language selected by InitValue(1).
    ''' Labels are written in sections: voltage at 0 (slots 0-21), then CONFIG_PY1 (33 slots),
    ''' CONFIG_PY2 (16), CONFIG_PY4 (16, four outputs of four) and CONFIG_PY5 (10 in Chinese, 9 in
    ''' English). Each CONFIG_PY offset must sit at least the previous section's size past the one
    ''' before it, and each section's last index must stay within 111. Otherwise labels overwrite
    ''' one another or the write throws IndexOutOfRangeException.
    ''' </summary>
    Public Sub Fun_Name_init()
        Dim i As Integer
        Dim Pos As Integer = 0
        ' The 112 slots (0-111) match the size of InitConfig, and InitConfig_Init writes its
        ' defaults with the same section offsets, so a label and its default share an index.
        ReDim GetName(111)
        ' As in AlarmName, any value of InitValue(1) other than 0 or 1 leaves every slot Nothing.
        If (InitValue(1) = 0) Then
            Pos = 0
            GetName(Pos + 0) = "交流供电模式"
            GetName(Pos + 1) = "额定电压(V)"
            GetName(Pos + 2) = "电压互感器使能"
            GetName(Pos + 3) = "电压互感器初级电压(V)"
            GetName(Pos + 4) = "电压互感器次级电压(V)"
            GetName(Pos + 5) = "过压警告使能"
            GetName(Pos + 6) = "过压警告阈值百分比"
            GetName(Pos + 7) = "过压警告延时(s)"
            GetName(Pos + 8) = "过压跳闸使能"
            GetName(Pos + 9) = "过压跳闸阈值百分比"
            GetName(Pos + 10) = "过压跳闸延时(s)"
            GetName(Pos + 11) = "欠压警告使能"
            GetName(Pos + 12) = "欠压警告阈值百分比"
            GetName(Pos + 13) = "欠压警告延时(s)"
            GetName(Pos + 14) = "欠压跳闸使能"
            GetName(Pos + 15) = "欠压跳闸阈值百分比"
            GetName(Pos + 16) = "欠压跳闸延时(s)"
            GetName(Pos + 17) = "缺相监测使能"
            GetName(Pos + 18) = "逆相序监测使能"
            GetName(Pos + 19) = "欠压门限电压"
            GetName(Pos + 20) = "带载电压"
            GetName(Pos + 21) = "保留"

            ' This section covers Pos+0 to Pos+32. The first four slots are ratings, followed by
            ' enable/value/delay triples for over-current warn and trip, over-power warn and trip,
            ' reverse-power warn and trip, over-current pre-alarm, and differential warn and trip.
            ' Slots +4 and +26 are reserved.
            Pos = CONFIG_PY1
            GetName(Pos + 0) = "电流互感器变比"
            GetName(Pos + 1) = "额定满载电流"
            GetName(Pos + 2) = "额定功率"
            GetName(Pos + 3) = "额定无功"
            GetName(Pos + 4) = "保留"
            GetName(Pos + 5) = "过流警告使能"
            GetName(Pos + 6) = "过流警告值"
            GetName(Pos + 7) = "过流警告延时"
            GetName(Pos + 8) = "过流跳闸使能"
            GetName(Pos + 9) = "过流跳闸值"
            GetName(Pos + 10) = "过流跳闸延时"
            GetName(Pos + 11) = "过功率警告使能"
            GetName(Pos + 12) = "过功率警告值"
            GetName(Pos + 13) = "过功率警告延时"
            GetName(Pos + 14) = "过功率跳闸使能"
            GetName(Pos + 15) = "过功率跳闸值"
            GetName(Pos + 16) = "过功率跳闸延时"
            GetName(Pos + 17) = "逆功率警告使能"
            GetName(Pos + 18) = "逆功率警告值"
            GetName(Pos + 19) = "逆功率警告延时"
            GetName(Pos + 20) = "逆功率跳闸使能"
            GetName(Pos + 21) = "逆功率跳闸值"
            GetName(Pos + 22) = "逆功率跳闸延时"
            GetName(Pos + 23) = "过流预报警使能"
            GetName(Pos + 24) = "过流预报警值"
            GetName(Pos + 25) = "过流预报警延时"
            GetName(Pos + 26) = "保留"
            GetName(Pos + 27) = "差动电流警告使能"
            GetName(Pos + 28) = "差动电流警告值"
            GetName(Pos + 29) = "差动电流警告延时"
            GetName(Pos + 30) = "差动电流跳闸使能"
            GetName(Pos + 31) = "差动电流跳闸值"
            GetName(Pos + 32) = "差动电流跳闸延时"

            ' The frequency section spans Pos+0 to Pos+15. It holds rated frequency, then
            ' enable/threshold/delay triples for over-frequency warn and trip and under-frequency
            ' warn and trip (+1 to +12), then load frequency and frequency threshold.
            Pos = CONFIG_PY2
            GetName(Pos + 0) = "额定频率(Hz)"
            GetName(Pos + 1) = "过频警告使能"
            GetName(Pos + 2) = "过频警告阈值百分比"
            GetName(Pos + 3) = "过频警告延时(s)"
            GetName(Pos + 4) = "过频跳闸使能"
            GetName(Pos + 5) = "过频跳闸阈值百分比"
            GetName(Pos + 6) = "过频跳闸延时(s)"
            GetName(Pos + 7) = "欠频警告使能"
            GetName(Pos + 8) = "欠频警告阈值百分比"
            GetName(Pos + 9) = "欠频警告延时(s)"
            GetName(Pos + 10) = "欠频跳闸使能"
            GetName(Pos + 11) = "欠频跳闸阈值百分比"
            GetName(Pos + 12) = "欠频跳闸延时(s)"
            GetName(Pos + 13) = "带载频率"
            GetName(Pos + 14) = "频率门限"
            GetName(Pos + 15) = "保留"
            ' Only when the module type InitValue(0) equals MODULE_300S are slots Pos+0 to Pos+12
            ' relabelled as 60 Hz variants. Each sits one slot lower than its 50 Hz counterpart,
            ' so the rated-frequency label at +0 is replaced. Slot +13 becomes reserved, while +14
            ' and +15 keep the labels set above. The English branch has no such override.
            If InitValue(0) = MODULE_300S Then
                GetName(Pos + 0) = "过频警告使能_60Hz"
                GetName(Pos + 1) = "过频警告阈值百分比_60Hz"
                GetName(Pos + 2) = "过频警告延时_60Hz(s)"
                GetName(Pos + 3) = "过频跳闸使能_60Hz"
                GetName(Pos + 4) = "过频跳闸阈值百分比_60Hz"
                GetName(Pos + 5) = "过频跳闸延时_60Hz(s)"
                GetName(Pos + 6) = "欠频警告使能_60Hz"
                GetName(Pos + 7) = "欠频警告阈值百分比_60Hz"
                GetName(Pos + 8) = "欠频警告延时_60Hz(s)"
                GetName(Pos + 9) = "欠频跳闸使能_60Hz"
                GetName(Pos + 10) = "欠频跳闸阈值百分比_60Hz"
                GetName(Pos + 11) = "欠频跳闸延时_60Hz(s)"
                GetName(Pos + 12) = "带载频率_60Hz"
                GetName(Pos + 13) = "保留"
                GetName(Pos + 13) = "保留"
            End If

            Pos = CONFIG_PY3
            Pos = CONFIG_PY4
            ' Each output i (0-3) owns four consecutive slots starting at Pos + 4*i: function
            ' config, output delay, A-column output and B-column output. For output 3 (i = 2)
            ' these are Pos+8 to Pos+11. Only the first two labels carry the output number; the A
            ' and B labels repeat unchanged for every output.
            For i = 0 To 3
                GetName(Pos + 4 * i + 0) = "输出口" & (i + 1) & "功能配置"
                GetName(Pos + 4 * i + 1) = "输出口" & (i + 1) & "输出延时"
                GetName(Pos + 4 * i + 2) = "A列输出"
                GetName(Pos + 4 * i + 3) = "B列输出"
            Next

            ' The settings section spans Pos+0 to Pos+9: module type, address, CAN baud rate,
            ' password at +3, language at +4, then closing delay, power-data send enable, CAN
            ' address, CAN ID and a reserved slot. Slot +4 is written before +3, but each slot
            ' still gets exactly one label.
            Pos = CONFIG_PY5
            GetName(Pos + 0) = "模块类型"
            GetName(Pos + 1) = "模块地址"
            GetName(Pos + 2) = "CANBUS通信波特率"
            GetName(Pos + 4) = "语言选择"
            GetName(Pos + 3) = "密码设置"
            GetName(Pos + 5) = "合闸延时"
            GetName(Pos + 6) = "功率数据发送使能"
            GetName(Pos + 7) = "CANBUS通讯地址"
            GetName(Pos + 8) = "CAN ID 设置"
            GetName(Pos + 9) = "保留"
        ElseIf (InitValue(1) = 1) Then
            Pos = 0
            GetName(Pos + 0) = "AC System" '75009H
            GetName(Pos + 1) = "Rated Voltage(V)" '7500AH
            GetName(Pos + 2) = "PT Fitted Enable" '7500BH
            GetName(Pos + 3) = "PT Primary(V)" '7500CH
            GetName(Pos + 4) = "PT Secondary(V)" '7500DH
            GetName(Pos + 5) = "Over Voltage Warn Enable " '7500EH
            GetName(Pos + 6) = "Over Voltage Warn Value " '7500FH
            GetName(Pos + 7) = "Over Voltage Warn Delay(s)" '75010H
            GetName(Pos + 8) = "Over Voltage Trip Enable " '75011H
            GetName(Pos + 9) = "Over Voltage Trip Value " '75012H
            GetName(Pos + 10) = "Over Voltage Trip Delay(s)" '75013H
            GetName(Pos + 11) = "Under Voltage Warn Enable " '75014H
            GetName(Pos + 12) = "Under Voltage Warn Value " '75015H
            GetName(Pos + 13) = "Under Voltage Warn Delay(s)" '75016H
            GetName(Pos + 14) = "Under Voltage Trip Enable " '75017H
            GetName(Pos + 15) = "Under Voltage Trip Value " '75018H
            GetName(Pos + 16) = "Under Voltage Trip Delay(s)" '75019H
            GetName(Pos + 17) = "Loss of Phase Enable" '7501AH
            GetName(Pos + 18) = "Phase Sequence Wrong Enable" '7501BH
            GetName(Pos + 19) = "Under Volt. Threshold(%)" '7501CH
            GetName(Pos + 20) = "Load Voltage" '7501DH
            GetName(Pos + 21) = "Reserved" '7501DH

            ' The lines here are not in index order (+2, +3 and +4 are written after +10), but
            ' every slot from +0 to +32 is written once, giving the Chinese layout. The
            ' differential labels are short: "Set Value" appears at both +28 and +31, so only the
            ' neighbouring slot tells warn from trip.
            Pos = CONFIG_PY1
            GetName(Pos + 0) = "CT Primary(/5)" '7501EH
            GetName(Pos + 1) = "Full Load Rating(A)" '7501FH
            GetName(Pos + 5) = "Over Current Warn Enable" '75023H
            GetName(Pos + 6) = "Over Current Warn Value" '75024H
            GetName(Pos + 7) = "Over Current Warn Delay(s)" '75025H
            GetName(Pos + 8) = "Over Current Trip Enable" '75026H
            GetName(Pos + 9) = "Over Current Trip Value" '75027H
            GetName(Pos + 10) = "Over Current Trip Delay(s)" '75028H
            GetName(Pos + 3) = "Rated Reactive(kvar)" '75021H
            GetName(Pos + 4) = "Reserved" '75022H
            GetName(Pos + 2) = "Full kW Rating(kW)" '75020H
            GetName(Pos + 11) = "Over Power Warn Enable" '75029H
            GetName(Pos + 12) = "Over Power Warn Value" '7502AH
            GetName(Pos + 13) = "Over Power Warn Delay(s)" '7502BH
            GetName(Pos + 14) = "Over Power Trip Enable" '7502CH
            GetName(Pos + 15) = "Over Power Trip Value" '7502DH
            GetName(Pos + 16) = "Over Power Trip Delay(s)" '7502EH
            GetName(Pos + 17) = "Reverse Power Warn Enable" '7502FH
            GetName(Pos + 18) = "Reverse Power Warn Value" '75030H
            GetName(Pos + 19) = "Reverse Power Warn Delay(s)" '75031H
            GetName(Pos + 20) = "Reverse Power Trip Enable" '75032H
            GetName(Pos + 21) = "Reverse Power Trip Value" '75033H
            GetName(Pos + 22) = "Reverse Power Trip Delay(s)" '75034H
            GetName(Pos + 23) = "Over Current Pre-alarm Enable" '75035H
            GetName(Pos + 24) = "Over Current Pre-alarm Value" '75036H
            GetName(Pos + 25) = "Over Current Pre-alarm Delay(s)" '75037H
            GetName(Pos + 26) = "Reserved" '75038H
            GetName(Pos + 27) = "Differential Warn" '75039H
            GetName(Pos + 28) = "Set Value" '7503AH
            GetName(Pos + 29) = "Warn Delay" '7503BH
            GetName(Pos + 30) = "Differential Trip" '7503CH
            GetName(Pos + 31) = "Set Value" '7503DH
            GetName(Pos + 32) = "Trip Delay" '7503EH

            ' This is the same sixteen-slot frequency layout as the Chinese branch; the English
            ' "Value" labels stand where the Chinese ones name a threshold percentage.
            Pos = CONFIG_PY2
            GetName(Pos + 0) = "Rated Frequency(Hz)"
            GetName(Pos + 1) = "Over Frequency Warn Enable "
            GetName(Pos + 2) = "Over Frequency Warn Value "
            GetName(Pos + 3) = "Over Frequency Warn Delay(s)"
            GetName(Pos + 4) = "Over Frequency Trip Enable "
            GetName(Pos + 5) = "Over Frequency Trip Value "
            GetName(Pos + 6) = "Over Frequency Trip Delay(s)"
            GetName(Pos + 7) = "Under Frequency Warn Enable "
            GetName(Pos + 8) = "Under Frequency Warn Value "
            GetName(Pos + 9) = "Under Frequency Warn Delay(s)"
            GetName(Pos + 10) = "Under Frequency Trip Enable "
            GetName(Pos + 11) = "Under Frequency Trip Value "
            GetName(Pos + 12) = "Under Frequency Trip Delay(s)"
            GetName(Pos + 13) = "Load Frequency"
            GetName(Pos + 14) = "Under Freq. Threshold"
            GetName(Pos + 15) = "Reserved"

            Pos = CONFIG_PY3
            Pos = CONFIG_PY4
            For i = 0 To 3
                ' In "Output " & i + 1 & " Config", + binds tighter than &, so i + 1 is added
                ' first. The labels therefore read "Output 1 Config" to "Output 4 Config" instead
                ' of joining the digits of i and 1.
                GetName(Pos + 4 * i + 0) = "Output " & i + 1 & " Config"
                GetName(Pos + 4 * i + 1) = "Output " & i + 1 & " Delay"
                GetName(Pos + 4 * i + 2) = "A Output"
                GetName(Pos + 4 * i + 3) = "B Output"
            Next

            ' The English settings section writes +0 to +8 only, so +9 stays Nothing. Slots +5 and
            ' +6 are labelled "Reserved" where the Chinese branch names closing delay and
            ' power-data sending.
            Pos = CONFIG_PY5
            GetName(Pos + 2) = "CANBUS Baud Rate" '75058H
            GetName(Pos + 4) = "Language Selection" '7505AH
            GetName(Pos + 3) = "Password" '75054H
            GetName(Pos + 0) = "Module Type" '75052H  0/1=控制，2=测量，3=相位
            GetName(Pos + 1) = "Module Address" '75055H
            GetName(Pos + 5) = "Reserved"
            GetName(Pos + 6) = "Reserved"
            GetName(Pos + 7) = "CANBUS Address" '7505CH
            GetName(Pos + 8) = "CAN ID Set" '7505DH
        End If

    End Sub

    '-----------------------------------------------------------------
    '初始化配置，擦除时恢复到出厂设置
    Public Sub InitConfig_Init()
        ' Fills InitConfig regardless of language, using the same section offsets as GetName plus
        ' a CONFIG_PY6 section (+0 to +14) that Fun_Name_init never labels. For example,
        ' InitConfig(1) = 230 sits in the slot GetName labels "Rated Voltage(V)", and
        ' InitConfig(6) = 110 in the slot labelled "Over Voltage Warn Value". CONFIG_PY6 + 14 must
        ' stay within 111.
        Dim Pos As Integer = 0
        ' ReDim resets all 112 slots to the element type's default, so a slot not written below,
        ' such as CONFIG_PY5 + 9, keeps that default.
        ReDim InitConfig(111)
        ' In the voltage section the enable slots hold 0 or 1: +5 and +8 (over-voltage warn and
        ' trip) are 1, while +17 and +18 (loss of phase and phase sequence) are 0.
        Pos = 0
        InitConfig(Pos + 0) = 0
        InitConfig(Pos + 1) = 230
        InitConfig(Pos + 2) = 0
        InitConfig(Pos + 3) = 100
        InitConfig(Pos + 4) = 100
        InitConfig(Pos + 5) = 1
        InitConfig(Pos + 6) = 110
        InitConfig(Pos + 7) = 3
        InitConfig(Pos + 8) = 1
        InitConfig(Pos + 9) = 120
        InitConfig(Pos + 10) = 2
        InitConfig(Pos + 11) = 1
        InitConfig(Pos + 12) = 84
        InitConfig(Pos + 13) = 3
        InitConfig(Pos + 14) = 1
        InitConfig(Pos + 15) = 80
        InitConfig(Pos + 16) = 2
        InitConfig(Pos + 17) = 0
        InitConfig(Pos + 18) = 0
        InitConfig(Pos + 19) = 60
        InitConfig(Pos + 20) = 90
        InitConfig(Pos + 21) = 0

        ' In the current and power section every warn and trip enable is 1 except the differential
        ' ones at +27 and +30, which are 0; the reserved slots +4 and +26 are also 0.
        Pos = CONFIG_PY1
        InitConfig(Pos + 0) = 500
        InitConfig(Pos + 1) = 500
        InitConfig(Pos + 2) = 276
        InitConfig(Pos + 3) = 200
        InitConfig(Pos + 4) = 0
        InitConfig(Pos + 5) = 1
        InitConfig(Pos + 6) = 110
        InitConfig(Pos + 7) = 10
        InitConfig(Pos + 8) = 1
        InitConfig(Pos + 9) = 114
        InitConfig(Pos + 10) = 2
        InitConfig(Pos + 11) = 1
        InitConfig(Pos + 12) = 110
        InitConfig(Pos + 13) = 3
        InitConfig(Pos + 14) = 1
        InitConfig(Pos + 15) = 114
        InitConfig(Pos + 16) = 2
        InitConfig(Pos + 17) = 1
        InitConfig(Pos + 18) = 20
        InitConfig(Pos + 19) = 3
        InitConfig(Pos + 20) = 1
        InitConfig(Pos + 21) = 30
        InitConfig(Pos + 22) = 2
        InitConfig(Pos + 23) = 1
        InitConfig(Pos + 24) = 100
        InitConfig(Pos + 25) = 3
        InitConfig(Pos + 26) = 0
        InitConfig(Pos + 27) = 0
        InitConfig(Pos + 28) = 10
        InitConfig(Pos + 29) = 20
        InitConfig(Pos + 30) = 0
        InitConfig(Pos + 31) = 20
        InitConfig(Pos + 32) = 10

        ' The frequency defaults follow the same triple pattern, with enables at +1, +4, +7 and
        ' +10 all set to 1.
        Pos = CONFIG_PY2
        InitConfig(Pos + 0) = 500
        InitConfig(Pos + 1) = 1
        InitConfig(Pos + 2) = 110
        InitConfig(Pos + 3) = 3
        InitConfig(Pos + 4) = 1
        InitConfig(Pos + 5) = 114
        InitConfig(Pos + 6) = 2
        InitConfig(Pos + 7) = 1
        InitConfig(Pos + 8) = 84
        InitConfig(Pos + 9) = 3
        InitConfig(Pos + 10) = 1
        InitConfig(Pos + 11) = 80
        InitConfig(Pos + 12) = 2
        InitConfig(Pos + 13) = 90
        InitConfig(Pos + 14) = 60
        InitConfig(Pos + 15) = 0


        Pos = CONFIG_PY3
        Pos = CONFIG_PY4
        ' i selects the output, and each output's four defaults sit at Pos + 4*i + 0 to +3, the
        ' layout Fun_Name_init labels. Only outputs 1 and 2 get nonzero values; outputs 3 and 4
        ' are all 0.
        Dim i As Integer = 0
        '1#配置 
        InitConfig(Pos + 4 * i + 0) = 0
        InitConfig(Pos + 4 * i + 1) = 0
        InitConfig(Pos + 4 * i + 2) = 0
        InitConfig(Pos + 4 * i + 3) = 10
        '2#配置 
        i = 1
        InitConfig(Pos + 4 * i + 0) = 21
        InitConfig(Pos + 4 * i + 1) = 24
        InitConfig(Pos + 4 * i + 2) = 9
        InitConfig(Pos + 4 * i + 3) = 18
        '3#配置 
        i = 2
        InitConfig(Pos + 4 * i + 0) = 0
        InitConfig(Pos + 4 * i + 1) = 0
        InitConfig(Pos + 4 * i + 2) = 0
        InitConfig(Pos + 4 * i + 3) = 0
        '4#配置  
        i = 3
        InitConfig(Pos + 4 * i + 0) = 0
        InitConfig(Pos + 4 * i + 1) = 0
        InitConfig(Pos + 4 * i + 2) = 0
        InitConfig(Pos + 4 * i + 3) = 0
        '5#配置 11
        Pos = CONFIG_PY5
        ' The settings defaults cover +0 to +8; slot +9, which has a reserved label in Chinese,
        ' keeps the ReDim default.
        InitConfig(Pos + 0) = 0
        InitConfig(Pos + 1) = 1
        InitConfig(Pos + 2) = 0
        InitConfig(Pos + 4) = 0
        InitConfig(Pos + 3) = 318
        InitConfig(Pos + 5) = 50
        InitConfig(Pos + 6) = 0
        InitConfig(Pos + 7) = 0
        InitConfig(Pos + 8) = 0
        ' In the CONFIG_PY6 section, +0 to +9 are zero, and +10 to +14 hold one value per letter
        ' named in the comment above them, in that order.
        Pos = CONFIG_PY6
        InitConfig(Pos + 0) = 0
        InitConfig(Pos + 1) = 0
        InitConfig(Pos + 2) = 0
        InitConfig(Pos + 3) = 0
        InitConfig(Pos + 4) = 0

        InitConfig(Pos + 5) = 0
        InitConfig(Pos + 6) = 0
        InitConfig(Pos + 7) = 0
        InitConfig(Pos + 8) = 0
        InitConfig(Pos + 9) = 0
        '类型R,A,B,E,M
        InitConfig(Pos + 10) = 820
        InitConfig(Pos + 11) = 767
        InitConfig(Pos + 12) = 720
        InitConfig(Pos + 13) = 834
        InitConfig(Pos + 14) = 712

    End Sub

    ''' <summary>
    ''' Rebuilds ActionType with 144 slots, the same size and 16-slot grouping as GetActionName. The
    ''' codes by range are 0-15 → 5, 16-31 → 1, 32-47 → 2 and 48-143 → 5. Nothing here reads
    ''' InitValue, so the result does not depend on the language.
    ''' </summary>
    Sub HGM_Action_Init()
        Dim pos As Integer = 0
        ReDim ActionType(143)
        '停机
        pos = 0
        For i As Integer = pos To pos + 15
            ActionType(i) = 5
        Next

        '警告
        pos = 16
        For i As Integer = pos To pos + 15
            ActionType(i) = 1
        Next

        '报警
        pos = 32
        For i As Integer = pos To pos + 15
            ActionType(i) = 2
        Next

        ' This loop covers 96 slots, six groups at once: 48 + 95 = 143, the last index, so
        ' resizing the array also requires changing this bound.
        pos = 48
        For i As Integer = pos To pos + 95
            ActionType(i) = 5
        Next

    End Sub

End Module
