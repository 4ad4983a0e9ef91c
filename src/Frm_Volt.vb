' Binds a block of integer slots in Define.IndataConfig, starting at Start_Add, to the controls of
' a voltage settings form. ReadValue copies the slots into the combo box, track controls and check
' boxes. WriteValue copies them back as integers, storing check boxes as 1 or 0. Loading fills the
' combo list and labels and then reads, closing writes, and an EnabledChanged event reads or
' writes according to Define.ReadWriteFlag. Each of five check boxes enables one panel, and
' MyControl1's value is pushed to six other controls as CTrackValue_init whenever it is read or
' changed.
Option Explicit On


Public Class Frm_Volt
    ''' <summary>
    ''' Base offset added to every slot index. With 0 the form uses slots 0 through 20, and changing
    ''' it moves the whole block.
    ''' </summary>
    Private Start_Add As Integer = 0

    ''' <summary>
    ''' Flag 1 loads from the config array and 2 saves to it. The flag is reset to 0 in every case,
    ''' so later enable toggles do nothing until it is set again.
    ''' </summary>
    Private Sub Frm_Volt_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Define.ReadWriteFlag = 1 Then
            ReadValue()
        ElseIf Define.ReadWriteFlag = 2 Then
            WriteValue()
        End If
        Define.ReadWriteFlag = 0
    End Sub

    Private Sub Frm_Volt_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        WriteValue()
    End Sub

    Private Sub Frm_Volt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is cleared first so reloading does not duplicate items. Only InitValue(1) of 0
        ' or 1 fills it; otherwise the list stays empty, the SelectedIndex assignment in ReadValue
        ' throws, and ReadValue reports that by message box.
        ComboBox1.Items.Clear()
        If Define.InitValue(1) = 0 Then
            ComboBox1.Text = ParaSet.MainsType_C(0)
            ComboBox1.Items.AddRange(ParaSet.MainsType_C)
        ElseIf Define.InitValue(1) = 1 Then
            ComboBox1.Text = ParaSet.MainsType_E(0)
            ComboBox1.Items.AddRange(ParaSet.MainsType_E)
        End If

        Language_Translate()
        ReadValue()
    End Sub
    ''' <summary>
    ''' One handler serves five check boxes by matching the control's Name, so a renamed check box
    ''' falls through every case. Because ReadValue sets Checked, the panels follow the stored
    ''' flags, but CheckedChanged fires only when the value actually changes.
    ''' </summary>
    Private Sub CheckBoxNum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged, CheckBox101.CheckedChanged, CheckBox102.CheckedChanged, CheckBox103.CheckedChanged, CheckBox104.CheckedChanged
        Dim obj As CheckBox
        obj = sender
        Select Case obj.Name
            Case "CheckBox1"
                Panel7.Enabled = obj.Checked
            Case "CheckBox101"
                Panel101.Enabled = obj.Checked
            Case "CheckBox102"
                Panel102.Enabled = obj.Checked
            Case "CheckBox103"
                Panel103.Enabled = obj.Checked
            Case "CheckBox104"
                Panel104.Enabled = obj.Checked
        End Select
    End Sub

    ''' <summary>
    ''' Slot layout: 0 is the list index, 1 MyControl1, 2 CheckBox1, 3 and 4 MyControl3 and 4, 17
    ''' and 18 CheckBox2 and 3, 19 and 20 MyControl2 and 5. The slots 5–7, 8–10, 11–13 and 14–16
    ''' form four groups, each holding a panel's enable flag, a SetVal control and a Delay control.
    ''' Any nonzero slot checks a box.
    ''' </summary>
    Private Sub ReadValue()
        Try
            ComboBox1.SelectedIndex = Define.IndataConfig(Start_Add + 0)
            MyControl1.CTrackValue = Define.IndataConfig(Start_Add + 1)
            MyControl3.CTrackValue = Define.IndataConfig(Start_Add + 3)
            MyControl4.CTrackValue = Define.IndataConfig(Start_Add + 4)
            CheckBox1.Checked = Define.IndataConfig(Start_Add + 2)
            CheckBox2.Checked = Define.IndataConfig(Start_Add + 17)
            CheckBox3.Checked = Define.IndataConfig(Start_Add + 18)

            ' MyControl1 has just been loaded, so the six dependents get its value as a
            ' whole-number string (380 gives "380") before their own stored values are assigned
            ' below.
            MyControl101.CTrackValue_init = Format(MyControl1.CTrackValue, "0")
            MyControl103.CTrackValue_init = Format(MyControl1.CTrackValue, "0")
            MyControl105.CTrackValue_init = Format(MyControl1.CTrackValue, "0")
            MyControl107.CTrackValue_init = Format(MyControl1.CTrackValue, "0")
            MyControl2.CTrackValue_init = Format(MyControl1.CTrackValue, "0")
            MyControl5.CTrackValue_init = Format(MyControl1.CTrackValue, "0")

            MyControl2.CTrackValue = Define.IndataConfig(Start_Add + 19)
            MyControl5.CTrackValue = Define.IndataConfig(Start_Add + 20)
            MyControl101.CTrackValue = Define.IndataConfig(Start_Add + 6)
            MyControl102.CTrackValue = Define.IndataConfig(Start_Add + 7)
            MyControl103.CTrackValue = Define.IndataConfig(Start_Add + 9)
            MyControl104.CTrackValue = Define.IndataConfig(Start_Add + 10)
            MyControl105.CTrackValue = Define.IndataConfig(Start_Add + 12)
            MyControl106.CTrackValue = Define.IndataConfig(Start_Add + 13)
            MyControl107.CTrackValue = Define.IndataConfig(Start_Add + 15)
            MyControl108.CTrackValue = Define.IndataConfig(Start_Add + 16)

            CheckBox101.Checked = Define.IndataConfig(Start_Add + 5)
            CheckBox102.Checked = Define.IndataConfig(Start_Add + 8)
            CheckBox103.Checked = Define.IndataConfig(Start_Add + 11)
            CheckBox104.Checked = Define.IndataConfig(Start_Add + 14)

        Catch ex As Exception
            MsgBox(Me.Text & "   " & Common.Info(ParaSet.info_Text.读取配置数据错误))
        End Try
    End Sub
    ''' <summary>
    ''' Writes exactly the slots ReadValue reads, at the same offsets, so the two methods must
    ''' change together.
    ''' </summary>
    Private Sub WriteValue()
        Try
            Define.IndataConfig(Start_Add + 0) = ComboBox1.SelectedIndex
            Define.IndataConfig(Start_Add + 1) = MyControl1.CTrackValue
            Define.IndataConfig(Start_Add + 19) = MyControl2.CTrackValue
            Define.IndataConfig(Start_Add + 3) = MyControl3.CTrackValue
            Define.IndataConfig(Start_Add + 4) = MyControl4.CTrackValue
            Define.IndataConfig(Start_Add + 20) = MyControl5.CTrackValue
            Define.IndataConfig(Start_Add + 2) = IIf(CheckBox1.Checked = True, 1, 0)
            Define.IndataConfig(Start_Add + 17) = IIf(CheckBox2.Checked = True, 1, 0)
            Define.IndataConfig(Start_Add + 18) = IIf(CheckBox3.Checked = True, 1, 0)

            Define.IndataConfig(Start_Add + 6) = MyControl101.CTrackValue
            Define.IndataConfig(Start_Add + 7) = MyControl102.CTrackValue
            Define.IndataConfig(Start_Add + 9) = MyControl103.CTrackValue
            Define.IndataConfig(Start_Add + 10) = MyControl104.CTrackValue
            Define.IndataConfig(Start_Add + 12) = MyControl105.CTrackValue
            Define.IndataConfig(Start_Add + 13) = MyControl106.CTrackValue
            Define.IndataConfig(Start_Add + 15) = MyControl107.CTrackValue
            Define.IndataConfig(Start_Add + 16) = MyControl108.CTrackValue
            Define.IndataConfig(Start_Add + 5) = IIf(CheckBox101.Checked = True, 1, 0)
            Define.IndataConfig(Start_Add + 8) = IIf(CheckBox102.Checked = True, 1, 0)
            Define.IndataConfig(Start_Add + 11) = IIf(CheckBox103.Checked = True, 1, 0)
            Define.IndataConfig(Start_Add + 14) = IIf(CheckBox104.Checked = True, 1, 0)
        Catch ex As Exception
            MsgBox(Me.Text & "   " & Common.Info(ParaSet.info_Text.读取配置数据错误))
        End Try
    End Sub
    Private Sub Language_Translate()
        ' Only InitValue(1) = 1 replaces the designer labels. The three controls with the longest
        ' labels also get CNumRightMove set to 20.
        If Define.InitValue(1) = 1 Then
            MyControl1.CNumRightMove = 20
            MyControl2.CNumRightMove = 20
            MyControl5.CNumRightMove = 20
            MyControl1.CName = "Rated Voltage"
            MyControl2.CName = "Under Volt. Threshold"
            MyControl3.CName = "PT Primary"
            MyControl4.CName = "PT Secondary"
            MyControl5.CName = "Load Voltage"

            MyControl101.CName = "SetVal"
            MyControl102.CName = "Delay"
            MyControl103.CName = "SetVal"
            MyControl104.CName = "Delay"
            MyControl105.CName = "SetVal"
            MyControl106.CName = "Delay"
            MyControl107.CName = "SetVal"
            MyControl108.CName = "Delay"
        End If
    End Sub

    Private Sub MyControl1_myTrackBar1_ValueChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyControl1.myTrackBar1_ValueChange
        ' Keeps the six dependent controls in step with MyControl1 as the user moves it, repeating
        ' the same assignments ReadValue makes after loading.
        MyControl101.CTrackValue_init = Format(MyControl1.CTrackValue, "0")
        MyControl103.CTrackValue_init = Format(MyControl1.CTrackValue, "0")
        MyControl105.CTrackValue_init = Format(MyControl1.CTrackValue, "0")
        MyControl107.CTrackValue_init = Format(MyControl1.CTrackValue, "0")
        MyControl2.CTrackValue_init = Format(MyControl1.CTrackValue, "0")
        MyControl5.CTrackValue_init = Format(MyControl1.CTrackValue, "0")

    End Sub
End Class
