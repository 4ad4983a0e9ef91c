''' <summary>
''' Switches the UI culture and applies a form's own resources in it, by name, to the form, its
''' controls and its menu items.
''' </summary>
Module LanguageHelper
    Public Sub SetLanguage(ByVal languageName As String, ByVal frm As Form)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(languageName)
        Dim resources As New System.ComponentModel.ComponentResourceManager(frm.GetType())
        resources.ApplyResources(frm, "$this")
        ApplyControls(resources, frm.Controls)
    End Sub

    Private Sub ApplyControls(ByVal resources As System.ComponentModel.ComponentResourceManager, ByVal ctrls As Control.ControlCollection)
        For Each c As Control In ctrls
            resources.ApplyResources(c, c.Name)
            If TypeOf c Is ToolStrip Then ApplyItems(resources, CType(c, ToolStrip).Items)
            ApplyControls(resources, c.Controls)
        Next
    End Sub

    Private Sub ApplyItems(ByVal resources As System.ComponentModel.ComponentResourceManager, ByVal items As ToolStripItemCollection)
        For Each item As ToolStripItem In items
            resources.ApplyResources(item, item.Name)
            If TypeOf item Is ToolStripDropDownItem Then ApplyItems(resources, CType(item, ToolStripDropDownItem).DropDownItems)
        Next
    End Sub
End Module
