''' <summary>
''' Does the host's part: serves the plug-in's settings from the XML files beside this program,
''' applies the record's WebData (the first argument) and shows the plug-in.
''' </summary>
Module Program

    Sub Main(args As String())
        Application.EnableVisualStyles()
        ' oApp is set before the plug-in is built or called, just as the tests set it in their
        ' constructor before any call.
        J2.Project_Public.oApp = My.Application

        Dim Plugin As New WelmeNo.ucPI With {.Dock = DockStyle.Fill}
        AddHandler Plugin.SettingsAction, AddressOf SettingsAction
        AddHandler Plugin.PropertyGridSettings, AddressOf PropertyGridSettings
        AddHandler Plugin.WebDataChanged, Sub() Console.WriteLine(Plugin.WebData)

        CType(Plugin, J2BasePI.iJ2BasePI).PluginInitialized()
        Console.WriteLine("{0} {1} SortOrder={2} Enabled={3}", Plugin.Name, Plugin.AboutVersion, Plugin.SortOrder, Plugin.Enabled)
        ' Only the first argument is used. With no argument, the plug-in keeps the field values it
        ' starts with.
        If args.Length > 0 Then Plugin.WebData = args(0)

        Dim MainForm As New Form With {.Text = Plugin.Name, .Size = New Size(460, 320)}
        Dim btnSettings As New Button With {.Text = "Settings...", .Dock = DockStyle.Bottom}
        AddHandler btnSettings.Click, Sub() Plugin.EditSettings()
        ' Docking runs in reverse order of the Controls collection. The button added last is
        ' docked to the bottom first, and the Fill control added first takes the space that is
        ' left.
        MainForm.Controls.AddRange({Plugin, btnSettings})
        Application.Run(MainForm)
    End Sub

    Private Function SettingsFile(SettingName As String) As String
        ' A setting named "General" maps to General.xml in the program's own folder.
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, SettingName & ".xml")
    End Function

    Private Sub SettingsAction(sender As J2BasePI.iJ2BasePI, e As J2BasePI.PluginSettingsEventArgs)
        If e.SettingAction = J2BasePI.PluginSettingsEventArgs.enumSettingAction.GetValue Then
            ' A missing file makes ReadAllText throw FileNotFoundException inside the plug-in's
            ' event call.
            e.SettingValue = IO.File.ReadAllText(SettingsFile(e.SettingName))
        Else
            ' SetValue replaces the whole file with the XML that the plug-in hands over.
            IO.File.WriteAllText(SettingsFile(e.SettingName), e.SettingValue)
        End If
    End Sub

    ''' <summary>OK clears Cancel, so the plug-in saves; closing or Cancel leaves it set.</summary>
    Private Sub PropertyGridSettings(obj As Object, e As System.ComponentModel.CancelEventArgs)
        Using Dialog As New Form With {.Text = "Settings", .Size = New Size(400, 420)}
            Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}
            ' The PropertyGrid edits obj in place, so changes are made to the object even when the
            ' dialog is cancelled. Cancel is added last, so it docks at the very bottom, with OK
            ' above it.
            Dialog.Controls.AddRange({New PropertyGrid With {.SelectedObject = obj, .Dock = DockStyle.Fill}, btnOK, btnCancel})
            Dialog.AcceptButton = btnOK
            Dialog.CancelButton = btnCancel
            e.Cancel = Dialog.ShowDialog() <> DialogResult.OK
        End Using
    End Sub
End Module
