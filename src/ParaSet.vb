''' <summary>
''' Choice lists and message texts, each in Chinese (_C) and English (_E) with the same entries.
''' </summary>
Module ParaSet
    ''' <summary>AC system choices of setting 0 (交流供电模式).</summary>
    Public MainsType_C As String() = {"三相四线", "三相三线", "两相三线", "单相两线"}
    Public MainsType_E As String() = {"3 Phase 4 Wire", "3 Phase 3 Wire", "2 Phase 3 Wire", "1 Phase 2 Wire"}

    Public Enum info_Text As Integer
        读取配置数据错误 = 0
        字符不存在_请选用其它字符 = 1
        字库不正确_请与厂家联系 = 2
    End Enum

    ''' <summary>The message of each info_Text member, indexed by the member.</summary>
    Public info_Text_C As String() = {"读取配置数据错误", "字符不存在,请选用其它字符", "字库不正确,请与厂家联系"}
    Public info_Text_E As String() = {"Read configuration data error", "Character does not exist, please choose another", "Character table is not correct, please contact the manufacturer"}

    ''' <summary>Output functions by function code, each behind a 4-character prefix.</summary>
    Public Output_C As String() = {"00: 未使用", "01: 公共报警", "02: 公共警告报警", "03: 公共跳闸报警"}
    Public Output_E As String() = {"00: Not Used", "01: Common Alarm", "02: Common Warn", "03: Common Trip"}

    ''' <summary>Input functions by function code, each behind a 3-character prefix.</summary>
    Public Input_C As String() = {"00:未使用", "01:公共报警"}
    Public Input_E As String() = {"00:Not Used", "01:Common Alarm"}
End Module
