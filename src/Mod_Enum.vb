''' <summary>
''' Chinese alarm names by block of 16 slots (AlarmName): each member's value is its slot in the
''' block, the same slot that AlarmName's English branch names. Reserved slots have no member.
''' </summary>
Module Mod_Enum
    ''' <summary>Trips.</summary>
    Public Enum JianKong1
        过压跳闸 = 0
        欠压跳闸 = 1
        缺相跳闸 = 2
        逆相序 = 3
        过频跳闸 = 4
        欠频跳闸 = 5
        过流跳闸 = 6
        差动电流跳闸 = 7
        过功率跳闸 = 8
        逆功率跳闸 = 10
    End Enum

    ''' <summary>Warnings.</summary>
    Public Enum JianKong2
        过压警告 = 0
        欠压警告 = 1
        过频警告 = 4
        欠频警告 = 5
        差动电流警告 = 6
        过流警告 = 7
        过功率警告 = 9
        逆功率警告 = 11
        过流预报警 = 12
    End Enum

    Public Enum JianKong3
        保留 = 0
    End Enum

    Public Enum JianKong4
        保留 = 0
    End Enum

    Public Enum JianKong5
        保留 = 0
    End Enum

    Public Enum JianKong6
        保留 = 0
    End Enum

    ''' <summary>The four outputs.</summary>
    Public Enum JianKong7
        输出口1 = 0
        输出口2 = 1
        输出口3 = 2
        输出口4 = 3
    End Enum

    Public Enum JianKong8
        保留 = 0
    End Enum
End Module
