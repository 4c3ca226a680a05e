Imports J2BasePI

''' <summary>
''' Each test joins ucPI as a host does: oApp set, SettingsAction answered from a "General"
''' settings XML, the control shown on a form.
''' </summary>
Public Class ucPITests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the plug-in, form, Saved list and counters
    ''' start fresh, and Dispose runs after each test.
    ''' </summary>
    ReadOnly Plugin As New ucPI
    ReadOnly HostForm As New Form
    ''' <summary>
    ''' Declared with Dim rather than ReadOnly so that SortOrder_ThrowsWithNoValueOrNoHandler can
    ''' set it to Nothing. The empty gender between Male and Female is there to be dropped.
    ''' </summary>
    Dim Settings As String =
        <clsPluginSettings>
            <Genders><string>Male</string><string></string><string>Female</string></Genders>
            <Colours><string>Red</string><string>Blue</string></Colours>
            <Brands><string>Acme</string></Brands>
            <SortOrder>7</SortOrder>
            <Enabled>true</Enabled>
        </clsPluginSettings>.ToString
    ReadOnly Saved As New List(Of String)
    Dim SettingsRead As Integer
    Dim Changes As Integer

    ''' <summary>
    ''' The clear-button test relies on this element order: Genders, Colours, Brands, WebName,
    ''' WebGroup.
    ''' </summary>
    Const Full As String = "<WebData><Genders><Gender>Female</Gender></Genders><Colours><Colour>Blue</Colour></Colours>" &
        "<Brands><Brand>Acme</Brand></Brands><WebName>n1</WebName><WebGroup>g1</WebGroup></WebData>"

    Sub New()
        J2.Project_Public.oApp = Me
        AddHandler Plugin.SettingsAction, AddressOf SettingsAction
        AddHandler Plugin.WebDataChanged, Sub() Changes += 1
    End Sub

    Private Sub SettingsAction(sender As iJ2BasePI, e As PluginSettingsEventArgs)
        ' Every read and save is expected under the name General.
        Assert.Equal("General", e.SettingName)
        If e.SettingAction = PluginSettingsEventArgs.enumSettingAction.GetValue Then
            SettingsRead += 1
            e.SettingValue = Settings
        Else
            Saved.Add(e.SettingValue)
        End If
    End Sub

    Private Sub Show()
        ' Adding the control to the form and showing it is what loads it, so tests that set
        ' WebData before Show check what happens at load.
        HostForm.Controls.Add(Plugin)
        HostForm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        HostForm.Dispose()
        J2.Project_Public.oApp = Nothing
    End Sub

    <Fact>
    Public Sub Load_FillsListsAndAppliesDataSetBefore()
        ' WebData is set before Show, yet the fields show it after load, and no WebDataChanged is
        ' counted.
        Plugin.WebData = Full
        Show()
        Assert.Equal({"Male", "Female"}, Plugin.cmbGender.Items.Cast(Of String))
        Assert.Equal("Female", Plugin.cmbGender.SelectedItem)
        Assert.Equal("Blue", Plugin.cmbColour.SelectedItem)
        Assert.Equal("Acme", Plugin.cmbBrand.SelectedItem)
        ' Compared with the indented form of the parsed Full, so the getter returns formatted XML.
        Assert.Equal(XElement.Parse(Full).ToString, Plugin.WebData)
        Assert.Equal(0, Changes)
    End Sub

    <Fact>
    Public Sub WebData_LeavesOutEmptyFields()
        Show()
        Plugin.cmbColour.SelectedItem = "Red"
        Plugin.txtWebGroup.Text = " g2 "
        ' The unset combos and the empty name add no elements, and " g2 " comes back trimmed to
        ' g2.
        Assert.Equal("<WebData><Colours><Colour>Red</Colour></Colours><WebGroup>g2</WebGroup></WebData>",
                     XElement.Parse(Plugin.WebData).ToString(SaveOptions.DisableFormatting))
        Plugin.txtWebGroup.Text = ""
        Plugin.cmbColour.SelectedIndex = -1
        Assert.Empty(XElement.Parse(Plugin.WebData).Elements)
    End Sub

    <Fact>
    Public Sub SetWebData_AppliesFieldsAndSkipsTheSameString()
        Show()
        Plugin.WebData = Full
        Assert.Equal(XElement.Parse(Full).ToString, Plugin.WebData)
        Plugin.txtWebName.Text = "edited "
        ' Had this string been applied, the name would read back trimmed as "edited". Keeping the
        ' trailing space shows that setting the same string as the current WebData is skipped.
        Plugin.WebData = Plugin.WebData
        Assert.Equal("edited ", Plugin.txtWebName.Text)
        Plugin.WebData = Full
        Assert.Equal("n1", Plugin.txtWebName.Text)
    End Sub

    <Fact>
    Public Sub SetWebData_TextThatIsNotXmlClearsEveryField()
        Show()
        Plugin.WebData = Full
        ' Text that is not XML clears every field instead of throwing.
        Plugin.WebData = "not xml"
        Assert.Empty(XElement.Parse(Plugin.WebData).Elements)
    End Sub

    <Fact>
    Public Sub WebDataChanged_OnceForEachUserEditAndNeverWhileWriting()
        Show()
        Plugin.WebData = Full
        Plugin.WebData = "<WebData />"
        ' Values set in code raise no WebDataChanged, while each of the two edits below raises it
        ' once.
        Assert.Equal(0, Changes)
        Plugin.cmbBrand.SelectedItem = "Acme"
        Plugin.txtWebName.Text = "n2"
        Assert.Equal(2, Changes)
    End Sub

    <Fact>
    Public Sub ClearButtons_EachClearsItsOwnField()
        Show()
        Dim Buttons = {Plugin.btnGenderClear, Plugin.btnColourClear, Plugin.btnBrandClear, Plugin.btnNameClear, Plugin.btnGroupClear}
        Dim Left = {"Genders", "Colours", "Brands", "WebName", "WebGroup"}.ToList
        Plugin.WebData = Full
        For Each Button In Buttons
            ' Control.OnClick is protected, so reflection is used to raise Click on each button
            ' directly.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                Invoke(Button, {EventArgs.Empty})
            ' Each click removes the first remaining element name, and five clicks give Changes =
            ' 5.
            Left.RemoveAt(0)
            Assert.Equal(Left, XElement.Parse(Plugin.WebData).Elements.Select(Function(x) x.Name.LocalName))
        Next
        Assert.Equal(5, Changes)
    End Sub

    <Fact>
    Public Sub MenuButton_ShowsMenuThatCopiesWebData()
        ' Button.PerformClick does nothing unless the button can be selected, which needs the form
        ' to be shown.
        Show()
        Plugin.WebData = Full
        Plugin.btnMenu.PerformClick()
        Assert.True(Plugin.ContextMenuStrip.Visible)
        Plugin.ContextMenuStrip.Items(0).PerformClick()
        Assert.Equal(Plugin.WebData, Clipboard.GetText)
    End Sub

    <Fact>
    Public Sub EditSettings_SavesWhatTheHostAccepted()
        Show()
        AddHandler Plugin.PropertyGridSettings,
            Sub(obj As Object, e As System.ComponentModel.CancelEventArgs)
                CType(obj, clsPluginSettings).Brands.Add("Globex")
                ' Clearing Cancel is what OK does in the example host, and it leads to exactly one
                ' save. Saved.Single fails on zero saves or on two or more.
                e.Cancel = False
            End Sub
        Plugin.EditSettings()
        Assert.Equal({"Acme", "Globex"}, clsPluginSettings.DeserializeFromXML(Saved.Single).Brands)
    End Sub

    <Fact>
    Public Sub EditSettings_LeftCancelledSavesNothing()
        ' No Show is needed, so EditSettings works before the control is loaded.
        Dim Shown As Boolean
        ' This handler never touches Cancel, so the test passes only if the plug-in raises the
        ' event with Cancel already True.
        AddHandler Plugin.PropertyGridSettings, Sub() Shown = True
        Plugin.EditSettings()
        Assert.True(Shown)
        Assert.Empty(Saved)
    End Sub

    <Fact>
    Public Sub SortOrderAndEnabled_ReadOnceAndCached()
        Assert.Equal(CByte(7), Plugin.SortOrder)
        Assert.True(Plugin.Enabled)
        ' Both properties come from a single settings read.
        Assert.Equal(1, SettingsRead)
    End Sub

    <Fact>
    Public Sub SortOrder_ThrowsWithNoValueOrNoHandler()
        Settings = Nothing
        ' Assert.Throws(Of Exception) requires exactly System.Exception, not a subclass, when the
        ' host returns no value.
        Assert.Throws(Of Exception)(Function() Plugin.SortOrder)
        RemoveHandler Plugin.SettingsAction, AddressOf SettingsAction
        Assert.Equal("Event 'SettingsAction' is not handled!", Assert.Throws(Of Exception)(Function() Plugin.Enabled).Message)
    End Sub

    <Fact>
    Public Sub Description_ForTheHost()
        Dim PI As iJ2BasePI = Plugin
        Dim Dll = GetType(ucPI).Assembly.Location
        Assert.Equal("Prirebex XML Web Data", PI.Name)
        Assert.Equal(PI.AboutDescription, PI.ToolTipText)
        Assert.Equal(New Guid("B877A87A-5112-4C55-99D7-963DDB4E8A18"), PI.UID)
        ' GetFullPath normalizes the location before it is compared with DLLFile.
        Assert.Equal(IO.Path.GetFullPath(Dll), PI.DLLFile)
        Assert.Equal(IO.File.GetLastWriteTime(Dll), PI.AboutDate)
        Assert.Equal(GetType(ucPI).Assembly.GetName.Version, PI.AboutVersion)
        Assert.NotNull(PI.Logo)
        Assert.All({PI.AboutAuthor, PI.AboutCopyright, PI.AboutFullName}, Sub(x) Assert.NotEmpty(x))
    End Sub
End Class
