''' <summary>
''' The names, texts, display, bit and CRC rules of Common and Initial_Value.
''' </summary>
Public Class CommonTests

    <Fact>
    Public Sub AlarmName_GivesNamesInBothLanguages()
        InitValue(1) = "0"
        AlarmName()
        Assert.Equal("过压跳闸", AlarmLogName(4, 0))
        Assert.Equal("过流预报警", AlarmLogName(4, 28))
        Assert.Equal("输出口2", AlarmLogName(4, 97))
        Assert.Null(AlarmLogName(4, 9))
        Assert.Equal(" ", AlarmLogName(3, 0))
        InitValue(1) = "1"
        AlarmName()
        Assert.Equal("Over Volt Trip", AlarmLogName(4, 0))
        Assert.Equal("Over Current Pre-alarm", AlarmLogName(4, 28))
    End Sub

    <Fact>
    Public Sub Info_GivesMessageInBothLanguages()
        InitValue(1) = "0"
        Assert.Equal("读取配置数据错误", Info(info_Text.读取配置数据错误))
        InitValue(1) = "1"
        Assert.Equal("Read configuration data error", Info(info_Text.读取配置数据错误))
    End Sub

    <Fact>
    Public Sub Names_RoundTripThroughCharacterTable()
        ReadWords()
        InitConfig_Init()
        Set_Str_Name(0, "VCM100 电压")
        Assert.Equal("VCM100 电压", Get_Str_Name(0))
        ' Two characters to a word, the first in the low byte: A (&H41) and B (&H42) make &H4241,
        ' and word 9, the last of ten, is padded with two spaces (&H2020).
        Set_Str_Name(0, "AB")
        Assert.Equal(&H4241, CInt(InitConfig(0)))
        Assert.Equal(&H2020, CInt(InitConfig(9)))
        ' Twenty characters fill words 0 to 9, so the 21st is cut off.
        Set_Str_Name(0, "ABCDEFGHIJKLMNOPQRSTU")
        Assert.Equal("ABCDEFGHIJKLMNOPQRST", Get_Str_Name(0))
        Assert.Equal(2, CInt(InitConfig(10)))
        Set_Str_Name(0, "")
        Assert.Equal("", Get_Str_Name(0))
        ' A character that Str_sd does not keep, here 龘, is left out and the rest is joined.
        Assert.Equal("电压", Str_sd("电龘压", False))
    End Sub

    <Fact>
    Public Sub DisTimeAndSensorData_AtTheirBranchPoints()
        ' Zero parts are left out, and an hours or minutes part that ends the text keeps its
        ' trailing space; 90061 = 86400 + 3600 + 60 + 1 gives one of each part.
        Assert.Equal("59s", DisTime(59))
        Assert.Equal("2min ", DisTime(120))
        Assert.Equal("2min 5s", DisTime(125))
        Assert.Equal("1h ", DisTime(3600))
        Assert.Equal("1h 5s", DisTime(3605))
        Assert.Equal("1h 2min ", DisTime(3720))
        Assert.Equal("1h 2min 5s", DisTime(3725))
        Assert.Equal("1d 1h 1min 1s", DisTime(90061))
        ' The second argument sizes one step: 125 × 0.5 = 62.5 s.
        Assert.Equal("1min 2.5s", DisTime(125, 0.5D))
        Assert.Equal("++++°C,++++°F", Get_Sensor_DisData(2, 32767))
        ' 65526 is read as the signed -10, and -10 × 9/5 + 32 = 14 °F.
        Assert.Equal("-10°C,14°F", Get_Sensor_DisData(2, 65526))
        Assert.Equal("300kPa,3.00Bar,43.50Psi", Get_Sensor_DisData(1, 300))
        Assert.Equal("####%", Get_Sensor_DisData(3, 32766))
        Assert.Equal("x x x", Get_Sensor_DisData(5, 65535))
        Assert.Equal("12.3", Get_Sensor_DisData(6, 123))
        Assert.Equal("123.45", Get_Sensor_DisData(7, 12345))
        Assert.Equal("", Get_Sensor_DisData(4, 1))
    End Sub

    <Fact>
    Public Sub LogAndItemNames_FollowLanguage()
        InitValue(1) = "0"
        ' With first index 0, code 12 gives an empty name; with first index 1 the name is a space;
        ' language 2 below gives an empty name.
        Assert.Equal("发电合闸", EventLogName(0, 4))
        Assert.Equal("", EventLogName(0, 12))
        Assert.Equal(" ", EventLogName(1, 4))
        ' Output names lose their four-character prefix ("01: ") and input names their
        ' three-character one ("01:"); input code 99, past the list, reads as Not Used in either
        ' language.
        Assert.Equal("公共报警", OutItemStr(1))
        Assert.Equal("未使用", DInItemStr(99))
        InitValue(1) = "1"
        Assert.Equal("Gen Closed", EventLogName(0, 4))
        Assert.Equal("Common Alarm", OutItemStr(1))
        Assert.Equal("Common Alarm", DInItemStr(1))
        Assert.Equal("Not Used", DInItemStr(99))
        InitValue(1) = "2"
        Assert.Equal("", EventLogName(0, 4))
    End Sub

    <Fact>
    Public Sub DroplistWidth_WidensToWidestItemOnly()
        Using box As New ComboBox With {.DropDownWidth = 40}
            box.Items.Add(New String("W"c, 30))
            SetCombobox_DroplistWidth(box)
            Dim wide As Integer = box.DropDownWidth
            ' The later one-W list leaves the width as it is, since the width is never narrowed.
            Assert.True(wide > 40)
            box.Items.Clear()
            box.Items.Add("W")
            SetCombobox_DroplistWidth(box)
            Assert.Equal(wide, box.DropDownWidth)
        End Using
    End Sub

    <Fact>
    Public Sub Lamps_ShowAnImageForBothBitStates()
        Dim pic As New PictureBox
        Dim btn As New Button
        BitData = {&H100US}
        For Each bitValue As UInt16 In {1US, 0US}
            For color As UInt16 = 0 To 2
                pic.Image = Nothing
                LedDisplayN_3c(pic, bitValue, 0, color)
                Assert.NotNull(pic.Image)
            Next
            Dim lamps As System.Action() = {Sub() LedDisplayN_Red(pic, bitValue, 0), Sub() LedDisplayN_Yellow(pic, bitValue, 0),
                Sub() LedDisplayN_Green(pic, bitValue, 0), Sub() LedDisplayN_Green_L(pic, bitValue, 0),
                Sub() DigitalDisplayN(pic, bitValue, 0), Sub() LedDisplay(pic, 1 - bitValue)}
            For Each lamp In lamps
                pic.Image = Nothing
                lamp()
                Assert.NotNull(pic.Image)
            Next
            LedDisplayN_Green_L(btn, bitValue, 0)
            Assert.NotNull(btn.BackgroundImage)
        Next
    End Sub

    <Fact>
    Public Sub Bits_SetAndReadFields()
        ' Both results fit clearing bits 4 to 7 and OR-ing in the value shifted left by 4: 5 gives
        ' &H1254, while 17 (&H11) becomes &H110, which also sets bit 8 and gives &H1314.
        Assert.Equal(&H1254, CInt(ValueSet(&H1234, 5, 4)))
        Assert.Equal(&H1314, CInt(ValueSet(&H1234, 17, 4)))
        ' Bit 19 lands in bit 19 mod 16 = 3, giving 8.
        Assert.Equal(8, CInt(BitSet(True, 0, 19)))
        Assert.Equal(&HFFFE, CInt(BitSet(False, &HFFFF, 0)))
        BitData = {&H800US, &H1000US}
        ' BitState swaps the bytes of each word: bit 3 reads bit 11 (&H800) of word 0, bit 20
        ' reads bit 12 (&H1000) of word 1, and bit 11 reads the clear bit 3; BitDataN takes the
        ' bit number mod 16 with no swap, so 20 reads bit 4 of &H10.
        Assert.True(BitState(3))
        Assert.True(BitState(20))
        Assert.False(BitState(11))
        Assert.True(BitDataN(&H10, 20))
        Assert.False(BitDataN(&H10, 3))
    End Sub

    <Fact>
    Public Sub Conversions_ReadSignedAndBack()
        ' Values of 32768 and above read as two's complement negatives, and the reverse
        ' conversions give the unsigned pattern of -1.
        Assert.Equal(-1S, Cint16(65535))
        Assert.Equal(Short.MinValue, Cint16(32768))
        Assert.Equal(32767S, Cint16(32767))
        Assert.Equal(65535US, Cuint16(-1))
        Assert.Equal(-1, Cint32(4294967295UI))
        Assert.Equal(4294967295UI, Cuint32(-1))
        Assert.Equal(5UI, Cuint32(5))
    End Sub

    <Fact>
    Public Sub Crc_OfKnownModbusFrame()
        ' Modbus CRC starts from &HFFFF; the read request 01 03 00 00 00 0A ends in C5 CD, low
        ' byte first.
        CRCH = 255
        CRCL = 255
        For Each b As Byte In {1, 3, 0, 0, 0, 10}
            Calc_CRC(b)
        Next
        Assert.Equal(&HC5, CInt(CRCL))
        Assert.Equal(&HCD, CInt(CRCH))
    End Sub
End Class
