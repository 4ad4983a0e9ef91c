''' <summary>
''' Reading the module's configuration through ReadModConfig and ReadWriteData, against the
''' module stand-in with a register table that each test fills.
''' </summary>
Public Class ReadTests

    Private Shared Sub FillModule(ByVal ParamArray blocks As Integer())
        USB_HID.Registers = New Dictionary(Of Integer, UInt16)
        For i As Integer = 0 To blocks.Length - 1 Step 2
            For a As Integer = blocks(i) To blocks(i) + blocks(i + 1) - 1
                USB_HID.Registers(a) = a
            Next
        Next
        InitValue(2) = "USB"
    End Sub

    <Fact>
    Public Sub ReadModConfig_PlacesEveryBlockAtItsOffset()
        FillModule(1000, 22, 1200, 33, 1100, 16, 1400, 16, 1300, 10, 1116, 15)
        InitValue(0) = "HMP300-S"
        ComCmd.RConfig = True
        Try
            Assert.True(ReadModConfig())
        Finally
            ComCmd.RConfig = False
            InitValue(0) = "VCM100"
        End Try
        Assert.Equal(112, InData.Length)
        For Each p In {(0, 1000), (21, 1021), (22, 1200), (54, 1232), (55, 1100), (70, 1115), (71, 1400), (86, 1415), (87, 1300), (96, 1309), (97, 1116), (111, 1130)}
            Assert.Equal(p.Item2, CInt(InData(p.Item1)))
        Next
        Assert.Equal(100, Global.VCM100.My.MyProject.Forms.FrmMain.ToolStripProgressBar1.Value)
    End Sub

    <Fact>
    Public Sub ReadWriteData_SplitsLongReadIntoPackets()
        FillModule(0, 200)
        OpenCom()
        YzCode = 0
        Assert.True(ReadWriteData(1, 3, 0, 200))
        Assert.Equal(3, CInt(YzCode))
        For a As Integer = 0 To 199
            Assert.Equal(a, CInt(InData(a)))
        Next
        ' A middle packet that fails every attempt fails the read, though the last one succeeds.
        USB_HID.Registers.Remove(100)
        Assert.False(ReadWriteData(1, 3, 0, 200))
        Assert.True(ComData_Err)
    End Sub

    <Fact>
    Public Sub ReadWriteData_FailsWhereModuleLacksRegisters()
        FillModule(1000, 10)
        OpenCom()
        Assert.False(ReadWriteData(1, 3, 1000, 22))
        Assert.True(ComData_Err)
        Assert.False(ReadModConfig())

        ' A reply lost once is asked for again and read as the first would have been.
        Dim lost As EventHandler = Sub() USB_HID.Registers(1020) = 0
        InData = New UInt16(397) {}
        InData(1) = 7
        AddHandler Tmr_Rxd.Tick, lost
        Try
            Assert.True(ReadWriteData(1, 6, 1020, 300))
        Finally
            RemoveHandler Tmr_Rxd.Tick, lost
        End Try
        Assert.Equal(300, CInt(USB_HID.Registers(1020)))
        Assert.Equal(7, CInt(InData(1)))
    End Sub
End Class
