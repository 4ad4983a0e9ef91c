''' <summary>
''' The main window: an MDI container that holds the voltage page, with the read command and the
''' language choice in its menu and the read progress in its status strip.
''' </summary>
Public Class FrmMain

    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadInitValue()
        ReadWords()
        HGM_Action_Init()
        InitConfig_Init()
        IndataConfig = InitConfig.Clone()
        ShowLanguage()
    End Sub

    ''' <summary>
    ''' Sets up the names in the language of InitValue(1), applies it to this window and reopens the
    ''' voltage page in it, so that the page comes up in that language; its FormClosed keeps its
    ''' values in the table.
    ''' </summary>
    Private Sub ShowLanguage()
        Fun_Name_init()
        AlarmName()
        For Each f As Form In Me.MdiChildren
            f.Close()
        Next
        changeLanguage(IIf(InitValue(1) = 1, "en", "zh-CN"), Me)
        Frm_Volt.MdiParent = Me
        Frm_Volt.Show()
    End Sub

    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChineseToolStripMenuItem.Click, EnglishToolStripMenuItem.Click
        InitValue(1) = IIf(sender Is EnglishToolStripMenuItem, "1", "0")
        SaveConfig()
        ShowLanguage()
    End Sub

    ''' <summary>
    ''' Reads the module's configuration into the 112-word layout and shows it on the page.
    ''' </summary>
    Private Sub ReadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadToolStripMenuItem.Click
        ComCmd.RConfig = True
        ToolStripProgressBar1.Value = 0
        If ReadModConfig() Then
            IndataConfig = InData.Clone()
            For Each f As Form In Me.MdiChildren
                Define.ReadWriteFlag = 1
                f.Enabled = False
                f.Enabled = True
            Next
        Else
            MsgBox(Info(info_Text.读取配置数据错误))
        End If
        ComCmd.RConfig = False
    End Sub
End Class
