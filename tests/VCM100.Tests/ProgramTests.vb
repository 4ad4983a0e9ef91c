<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs the program from the main window, started as the program starts it: the
''' default instance of FrmMain shown, with the voltage page opened by its Load.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>Starts the program anew; a language of Nothing keeps the saved one.</summary>
    Friend Shared Function StartProgram(Optional ByVal language As String = "0") As FrmMain
        ' Languange is the saved language that a new start comes up in; "0" gives Chinese, as the
        ' checks below show.
        If language IsNot Nothing Then Global.VCM100.My.MySettings.Default.Languange = language
        ' Setting a default instance to Nothing disposes the form, so the next access to FrmMain
        ' builds and loads a new one.
        Global.VCM100.My.MyProject.Forms.FrmMain = Nothing
        ' The register table is read again from its file on the next request, so no earlier test's
        ' writes carry over.
        USB_HID.Registers = Nothing
        Dim main As FrmMain = Global.VCM100.My.MyProject.Forms.FrmMain
        main.Show()
        Return main
    End Function

    ''' <summary>Closes the program after each test, so that no window is left to the finalizers.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the main window also disposes the page inside it.
        Global.VCM100.My.MyProject.Forms.FrmMain = Nothing
    End Sub

    Private Shared Function Page() As Frm_Volt
        ' The default instance: once the page is closed, the next access makes a new, unshown one.
        Return Global.VCM100.My.MyProject.Forms.Frm_Volt
    End Function

    Private Shared Sub ToggleEnabled(ByVal flag As Byte)
        ' Mirrors the Read command: the page acts on the flag when its Enabled changes, 1 loading
        ' it from IndataConfig, 2 saving it there and 0 doing neither.
        Define.ReadWriteFlag = flag
        Page.Enabled = False
        Page.Enabled = True
    End Sub

    <Fact>
    Public Sub Start_OpensVoltagePageWithFactoryValues()
        ' Set before the start so Load picks it up as OperatePW(0, 0), then cleared so that later
        ' starts see none.
        Global.VCM100.My.MySettings.Default.Technician1 = "1234"
        Dim main = StartProgram()
        Global.VCM100.My.MySettings.Default.Technician1 = ""
        Assert.Equal("1234", OperatePW(0, 0))
        Assert.Same(Page, main.MdiChildren.Single())
        Assert.Equal(230, Page.MyControl1.CTrackValue)
        Assert.Equal(100, Page.MyControl3.CTrackValue)
        Assert.Equal("三相四线", Page.ComboBox1.Text)
        Assert.Equal("过压警告使能", Page.CheckBox101.Text)
    End Sub

    <Fact>
    Public Sub Page_Flag1ReloadsTableWithCheckBoxesAndPanels()
        StartProgram()
        Assert.False(Page.Panel7.Enabled)
        IndataConfig(1) = 400
        IndataConfig(2) = 1
        IndataConfig(5) = 0
        IndataConfig(17) = 1
        IndataConfig(15) = 70
        ToggleEnabled(1)
        Assert.Equal(400, Page.MyControl1.CTrackValue)
        Assert.True(Page.CheckBox1.Checked)
        Assert.True(Page.Panel7.Enabled)
        Assert.False(Page.Panel101.Enabled)
        Assert.True(Page.CheckBox2.Checked)
        Assert.Equal(70, Page.MyControl107.CTrackValue)
        Assert.Equal(0, Define.ReadWriteFlag)
    End Sub

    <Fact>
    Public Sub Page_RatedVoltageRebasesPercentages()
        StartProgram()
        ' The shown voltages are shares of the rated voltage: 253 and 264 are 110 % of 230 and
        ' 240, and 144 is 60 % of 240.
        Assert.Equal("253V", Page.MyControl101.Controls("LblValue").Text)
        Page.MyControl1.CTrackValue = 240
        Assert.Equal("264V", Page.MyControl101.Controls("LblValue").Text)
        Assert.Equal("144V", Page.MyControl2.Controls("LblValue").Text)
    End Sub

    <Fact>
    Public Sub Page_Flag2AndClosingSaveIntoTable_Flag0DoesNot()
        StartProgram()
        Page.MyControl3.CTrackValue = 200
        Page.CheckBox104.Checked = False
        ToggleEnabled(2)
        ' Flag 2 stores the values, the cleared check box as 0 in word 14.
        Assert.Equal(200, IndataConfig(3))
        Assert.Equal(0, IndataConfig(14))

        Page.MyControl4.CTrackValue = 110
        ' Flag 0 leaves word 4 at its factory 100; only closing the page stores 110.
        ToggleEnabled(0)
        Assert.Equal(100, IndataConfig(4))
        Page.Close()
        Assert.Equal(110, IndataConfig(4))
    End Sub

    <Fact>
    Public Sub Page_ValueOutsideRangeIsRefused()
        StartProgram()
        ' 20 is below the rated voltage's range, so the track bar throws and the value stays at
        ' 230.
        Assert.ThrowsAny(Of ArgumentException)(Sub() Page.MyControl1.CTrackValue = 20)
        Assert.Equal(230, Page.MyControl1.CTrackValue)
    End Sub

    <Fact>
    Public Sub Language_SwitchShowsEnglishKeepsEditsAndIsSaved()
        Dim main = StartProgram()
        Assert.Equal("过压警告", Page.GroupBox5.Text)
        Page.MyControl1.CTrackValue = 240
        ' The click saves the language and reopens the page; the edited 240 survives because
        ' closing the old page stores it in the table the new page shows.
        main.EnglishToolStripMenuItem.PerformClick()
        Assert.Equal("Over Voltage Warn", Page.GroupBox5.Text)
        Assert.Equal("PT Fitted Enable", Page.CheckBox1.Text)
        Assert.Equal("Rated Voltage", Page.MyControl1.CName)
        Assert.Equal("3 Phase 4 Wire", Page.ComboBox1.Text)
        Assert.Equal(240, Page.MyControl1.CTrackValue)
        Assert.Equal("Read Configuration", main.ReadToolStripMenuItem.Text)

        ' Passing Nothing keeps the saved language, so English stays after the restart.
        StartProgram(Nothing)
        Assert.Equal("Over Voltage Warn", Page.GroupBox5.Text)
        Global.VCM100.My.MyProject.Forms.FrmMain.ChineseToolStripMenuItem.PerformClick()
        Assert.Equal("过压警告", Page.GroupBox5.Text)
        Assert.Equal("0", Global.VCM100.My.MySettings.Default.Languange)
    End Sub

    <Fact>
    Public Sub ReadCommand_ShowsModuleValuesOnPage()
        Dim main = StartProgram()
        main.ReadToolStripMenuItem.PerformClick()
        Assert.Equal(100, main.ToolStripProgressBar1.Value)
        Assert.False(ComCmd.RConfig)
        Assert.Equal(400, Page.MyControl1.CTrackValue)
        Assert.True(Page.CheckBox1.Checked)
        Assert.Equal(10000, Page.MyControl3.CTrackValue)
        Assert.Equal(115, Page.MyControl101.CTrackValue)
        Assert.Equal(5, Page.MyControl102.CTrackValue)
        Assert.True(Page.CheckBox2.Checked)
        ' 115 % of the read rated voltage 400 is 460.
        Assert.Equal("460V", Page.MyControl101.Controls("LblValue").Text)

        ' With the page closed the read shows no message; the page shows the values when reopened.
        Page.MyControl1.CTrackValue = 230
        ' Closing stores the edited 230; the read then replaces the table with the module's 400,
        ' which the page reopened by the language click shows.
        Page.Close()
        Assert.Equal(230, IndataConfig(1))
        main.ReadToolStripMenuItem.PerformClick()
        Assert.Empty(main.MdiChildren)
        ' With no page open the loop never runs, so the flag is left at 0.
        Assert.Equal(0, Define.ReadWriteFlag)
        main.ChineseToolStripMenuItem.PerformClick()
        Assert.Equal(400, Page.MyControl1.CTrackValue)
    End Sub
End Class
