' Edits a product's web data as XML. Gender, colour and brand are picked from combo boxes filled
' from plugin settings, and web name and group are typed into text boxes. Reading WebData builds
' the XML from the controls each time, and setting it parses the XML back into them, skipping a
' value equal to the last one applied. User edits raise WebDataChanged, while control changes
' caused by the setter are muted through _UpdatingWebData. Settings come from the host through the
' SettingsAction event, which must have a handler, and on Load the lists are filled before the
' last WebData is applied again.
Imports J2

''' <summary>
''' DefaultBindingProperty makes WebData the property that data binding targets by default, and the
''' WebDataChanged event follows the PropertyNameChanged naming that Windows Forms binding watches
''' to push edits back to the source.
''' </summary>
<System.ComponentModel.DefaultBindingProperty("WebData")>
Public Class ucPI
    Implements J2BasePI.iJ2BasePI, IBSPI.IIBSPI, IBSPI.iWebData, J2BasePI.iJ2BaseSettingsPI, J2BasePI.iUserControl

    Public Event WebDataChanged As IBSPI.iWebData.WebDataChangedEventHandler Implements IBSPI.iWebData.WebDataChanged

    ''' <summary>
    ''' Holds the last WebData string applied or produced; the setter compares against it, with
    ''' Nothing and "" counting as equal, to skip repeated values.
    ''' </summary>
    Dim _LastValue As String = Nothing
    ''' <summary>
    ''' True while the setter writes into the controls, so their change events don't report data
    ''' that came from the host as an edit.
    ''' </summary>
    Dim _UpdatingWebData As Boolean = False

    Public Property WebData As String Implements IBSPI.iWebData.WebData
        Get
            ' Elements are added only for filled fields, in a fixed order; with Gender "Male"
            ' selected and WebName " Shirt " the result is
            ' <WebData><Genders><Gender>Male</Gender></Genders><WebName>Shirt</WebName></WebData>,
            ' indented by ToString, and with nothing set only the root remains.
            Dim x As XElement = <WebData></WebData>


            '.........................................Genders
            If Me.cmbGender.SelectedItem IsNot Nothing Then
                x.Add(<Genders>
                          <Gender><%= CStr(Me.cmbGender.SelectedItem).Trim %></Gender>
                      </Genders>)
            End If


            '.........................................colours
            If Me.cmbColour.SelectedItem IsNot Nothing Then
                x.Add(<Colours>
                          <Colour><%= CStr(Me.cmbColour.SelectedItem).Trim %></Colour>
                      </Colours>)
            End If


            '.........................................Brands
            If Me.cmbBrand.SelectedItem IsNot Nothing Then
                x.Add(<Brands>
                          <Brand><%= CStr(Me.cmbBrand.SelectedItem).Trim %></Brand>
                      </Brands>)
            End If

            If Not Me.txtWebName.Text.IsNullOrEmpty Then
                x.Add(<WebName><%= Me.txtWebName.Text.Trim %></WebName>)
            End If

            If Not Me.txtWebGroup.Text.IsNullOrEmpty Then
                x.Add(<WebGroup><%= Me.txtWebGroup.Text.Trim %></WebGroup>)
            End If


            Return x.ToString


        End Get
        Set(value As String)
            'value should be an xml string...
            'so either succeed, or fail and get nothing.

            'prevent forcing the WebDataChanged event when...
            ' ... control is being LOADED and the data was NOTHING....
            ' ... AND this value was set by WebDataChanged...
            If If(_LastValue, "").Equals(If(value, "")) Then
                Exit Property
            End If

            _UpdatingWebData = True

            ' Stored before parsing, so even a string that fails to parse is remembered and, if
            ' passed again, is skipped by the check above.
            _LastValue = value

            Try
                Dim X As XElement = <WebData></WebData>

                ' A parse failure, including a value of Nothing, falls back to an empty root, so
                ' each combo box looks up "" and gets -1 unless its list holds an empty string,
                ' and both text boxes become "", which clears the form.
                Try
                    X = XElement.Parse(value)
                Catch ex As Exception
                    X = <WebData></WebData>
                End Try

                ' A missing group or child is replaced by an empty sub element, so it reads as ""
                ' and IndexOf gives -1 when that text is not in the list; Single throws if the
                ' group appears twice, and only the first child in a group is used, so
                ' <Genders><Gender> Female </Gender></Genders> selects the item "Female" if it is
                ' listed.
                Me.cmbGender.SelectedIndex =
                    Me.cmbGender.Items.IndexOf(X.Elements("Genders").DefaultIfEmpty(<sub></sub>).Single.
                                        Elements.DefaultIfEmpty(<sub></sub>).First.Value.Trim())
                Me.cmbBrand.SelectedIndex =
                    Me.cmbBrand.Items.IndexOf(X.Elements("Brands").DefaultIfEmpty(<sub></sub>).Single.
                                        Elements.DefaultIfEmpty(<sub></sub>).First.Value.Trim())
                Me.cmbColour.SelectedIndex =
                    Me.cmbColour.Items.IndexOf(X.Elements("Colours").DefaultIfEmpty(<sub></sub>).Single.
                                            Elements.DefaultIfEmpty(<sub></sub>).First.Value.Trim())
                ' Single throws here too if WebName or WebGroup repeats; the exception goes to the
                ' outer Catch, and controls already set above keep their new values.
                Me.txtWebName.Text = X.Elements("WebName").DefaultIfEmpty(<sub></sub>).Single.Value.Trim
                Me.txtWebGroup.Text = X.Elements("WebGroup").DefaultIfEmpty(<sub></sub>).Single.Value.Trim




            Catch ex As Exception
                ' Only errors after parsing reach here, such as repeated elements; they are shown
                ' in a message box instead of being passed to the caller.
                MsgBox("Unable to extract data from WebData!" & Environment.NewLine & Environment.NewLine & ex.GetFullErrorMessage(True))
            Finally
                ' Reset in Finally so a failed update doesn't leave the change events muted for
                ' later user edits.
                _UpdatingWebData = False

            End Try
        End Set
    End Property

    Private Sub WebDataValueChanged(sender As Object, e As EventArgs) Handles cmbColour.SelectedIndexChanged,
        cmbGender.SelectedIndexChanged, cmbBrand.SelectedIndexChanged, txtWebName.TextChanged, txtWebGroup.TextChanged
        ' Skips the change events that the setter itself triggers.
        If _UpdatingWebData Then Exit Sub

        ' The edited data is now the last value, so the host setting its earlier value again
        ' applies it, while the same data handed back from WebDataChanged is skipped.
        _LastValue = Me.WebData
        RaiseEvent WebDataChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub PluginInitialized() Implements J2BasePI.iJ2BasePI.PluginInitialized

    End Sub

    ''' <summary>
    ''' SortOrder and Enabled read the cached settings, fetching them from the host on first use
    ''' through GetSettings.
    ''' </summary>
    ReadOnly Property SortOrder As Byte Implements J2BasePI.iJ2BasePI.SortOrder
        Get
            GetSettings()
            Return Me._Settings.SortOrder
        End Get
    End Property

    Public ReadOnly Property Enabled As Boolean Implements J2BasePI.iJ2BasePI.Enabled
        Get
            GetSettings()
            Return Me._Settings.Enabled
        End Get
    End Property

    ReadOnly Property AboutAuthor() As String Implements J2BasePI.iJ2BasePI.AboutAuthor
        Get
            Return "Sample Vendor Development Team"
        End Get
    End Property

    ReadOnly Property AboutCopyright() As String Implements J2BasePI.iJ2BasePI.AboutCopyright
        Get
            Return "© Sample Vendor"
        End Get
    End Property

    ReadOnly Property AboutDescription() As String Implements J2BasePI.iJ2BasePI.AboutDescription
        Get
            Return "GUI for Prirebex XML Web Data"
        End Get
    End Property

    ReadOnly Property AboutFullName() As String Implements J2BasePI.iJ2BasePI.AboutFullName
        Get
            Return "Prirebex XML Web Data"
        End Get
    End Property

    ReadOnly Property AboutDate() As Date Implements J2BasePI.iJ2BasePI.AboutDate
        Get
            Return System.Reflection.Assembly.GetExecutingAssembly.LastWriteTime
        End Get
    End Property

    ReadOnly Property AboutVersion() As Version Implements J2BasePI.iJ2BasePI.AboutVersion
        Get
            Return System.Reflection.Assembly.GetExecutingAssembly.AssemblyVersion
        End Get
    End Property

    ReadOnly Property DLLFile() As String Implements J2BasePI.iJ2BasePI.DLLFile
        Get
            Return New System.IO.FileInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FullName
        End Get
    End Property

    ''' <summary>
    ''' Built once on first access and then reused, so the menu item is added only once.
    ''' </summary>
    Dim _ContextMenuStrip As ContextMenuStrip = Nothing
    ReadOnly Property ContextMenuStrip As ContextMenuStrip Implements J2BasePI.iJ2BasePI.ContextMenuStrip
        Get
            If _ContextMenuStrip Is Nothing Then
                _ContextMenuStrip = New ContextMenuStrip
                Me._ContextMenuStrip.Items.Add(New ToolStripMenuItem("Copy XML Data to Clipboard", Nothing, Sub()
                                                                                                                Me.CopyXMLToClipboard()
                                                                                                            End Sub))
            End If
            Return Me._ContextMenuStrip
        End Get
    End Property

    ReadOnly Property ToolTipText As String Implements J2BasePI.iJ2BasePI.ToolTipText
        Get
            Return Me.AboutDescription
        End Get
    End Property

    ''' <summary>
    ''' A fixed GUID, so the plugin reports the same identity on every call.
    ''' </summary>
    ReadOnly Property UID() As System.Guid Implements J2BasePI.iJ2BasePI.UID
        Get
            Return New Guid("B877A87A-5112-4C55-99D7-963DDB4E8A18")
        End Get
    End Property

    ReadOnly Property Logo As Image Implements J2BasePI.iJ2BasePI.Logo, J2BasePI.iUserControl.Logo
        Get
            Return My.Resources.Prirebex_WebData
        End Get
    End Property

    ReadOnly Property Name As String Implements J2BasePI.iJ2BasePI.Name, J2BasePI.iUserControl.Name
        Get
            Return Me.AboutFullName
        End Get
    End Property

#Region " iJ2BaseSettingsPI "
    Public Event PropertyGridSettings(obj As Object, e As System.ComponentModel.CancelEventArgs) Implements J2BasePI.iJ2BaseSettingsPI.PropertyGridSettings
    Public Event SettingsAction(sender As J2BasePI.iJ2BasePI, e As J2BasePI.PluginSettingsEventArgs) Implements J2BasePI.iJ2BaseSettingsPI.SettingsAction
    Public Property enuSettingsType As J2BasePI.App_Library.enumPluginSettingsType Implements J2BasePI.iJ2BaseSettingsPI.enuSettingsType
    Public Property GetSuffixName As String = "" Implements J2BasePI.iJ2BaseSettingsPI.GetSuffixName

    ''' <summary>
    ''' SettingsActionEvent is the hidden delegate field Visual Basic generates for the
    ''' SettingsAction event and is Nothing when no handler is attached; every settings read here
    ''' needs a handler to fill e.SettingValue, so a missing handler fails with an exception.
    ''' </summary>
    Friend Sub RaiseSettingAction(ByRef e As J2BasePI.PluginSettingsEventArgs)
        If SettingsActionEvent IsNot Nothing Then
            RaiseEvent SettingsAction(Me, e)
        Else
            Throw New Exception("Event 'SettingsAction' is not handled!")
        End If
    End Sub
    Friend _Settings As clsPluginSettings = Nothing
    ''' <summary>
    ''' Always fetches fresh settings from the host rather than the cache and hands them to a
    ''' property grid through PropertyGridSettings. Changes are saved only when a handler clears
    ''' Cancel, which starts True; the same event args are then reused as a SetValue request
    ''' carrying the new XML, and the cache is replaced so SortOrder and Enabled see the edit.
    ''' </summary>
    Sub EditSettings() Implements J2BasePI.iJ2BaseSettingsPI.EditSettings
        Dim Settings As clsPluginSettings = Nothing

        Dim e As New J2BasePI.PluginSettingsEventArgs
        e.SettingAction = J2BasePI.PluginSettingsEventArgs.enumSettingAction.GetValue
        e.Plugin = Me
        e.SettingName = "General"

        RaiseSettingAction(e)

        If e.SettingValue IsNot Nothing Then
            Settings = clsPluginSettings.DeserializeFromXML(e.SettingValue)

            'show settings box, use property grid....
            Dim objCancelEventArgs As New System.ComponentModel.CancelEventArgs With {
                .Cancel = True
            }
            RaiseEvent PropertyGridSettings(Settings, objCancelEventArgs)

            'once event handled
            If objCancelEventArgs.Cancel = False Then
                e.SettingValue = Settings.SerializeToXML
                e.SettingAction = J2BasePI.PluginSettingsEventArgs.enumSettingAction.SetValue
                RaiseSettingAction(e)
                Me._Settings = Settings
            End If
        End If


    End Sub
#End Region

    ''' <summary>
    ''' Displays the Context Menu
    ''' </summary>
    Private Sub btnMenu_Click(sender As Object, e As EventArgs) _
      Handles btnMenu.Click
        ' MousePosition is in screen coordinates, which is what Show takes here, so the menu opens
        ' at the cursor.
        Me.ContextMenuStrip.Show(MousePosition)
    End Sub

    ''' <summary>
    ''' Copies the WebData Property to the clipboard...
    ''' </summary>
    Private Sub CopyXMLToClipboard()
        ' The getter rebuilds the XML from the controls, so the clipboard gets the values now on
        ' screen, not _LastValue.
        My.Computer.Clipboard.SetText(Me.WebData)

    End Sub

    'load the colours gender and brands...
    Private Sub ucPI_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Without the application object the lists stay empty and the last value is not applied
        ' again.
        If J2.Project_Public.oApp Is Nothing Then Exit Sub

        LoadAvailableLists()
        'apply the data last set again, so the comboboxes now select its values; the
        'controls' own state lost them while the lists were empty
        Dim LastValue As String = _LastValue
        ' Cleared first, because otherwise the setter's equality check would skip the same string.
        _LastValue = Nothing
        Me.WebData = LastValue

    End Sub

    ''' <summary>
    ''' Fills the three combo boxes from the "General" settings, fetched from the host each time
    ''' instead of from the _Settings cache, and appends to the existing items; entries rejected by
    ''' the IsNullOrEmpty check are left out.
    ''' </summary>
    Private Sub LoadAvailableLists()

        Dim Settings As clsPluginSettings = Nothing

        Dim e As New J2BasePI.PluginSettingsEventArgs
        e.SettingAction = J2BasePI.PluginSettingsEventArgs.enumSettingAction.GetValue
        e.Plugin = Me
        e.SettingName = "General"

        RaiseSettingAction(e)

        If e.SettingValue IsNot Nothing Then
            Settings = clsPluginSettings.DeserializeFromXML(e.SettingValue)
        End If

        ' Also reached when the host returns no value, since Settings then stays Nothing.
        If Settings Is Nothing Then Throw New Exception("Settings values could not be deserialized!")

        'load the lists
        Me.cmbGender.Items.AddRange(Settings.Genders.Where(Function(x As String) Not x.IsNullOrEmpty).ToArray)
        Me.cmbColour.Items.AddRange(Settings.Colours.Where(Function(x As String) Not x.IsNullOrEmpty).ToArray)
        Me.cmbBrand.Items.AddRange(Settings.Brands.Where(Function(x As String) Not x.IsNullOrEmpty).ToArray)


    End Sub

    ''' <summary>
    ''' Fetches the settings once and caches them in _Settings, so later calls return at once until
    ''' EditSettings replaces the cache; when the host returns no value it throws, and that
    ''' exception reaches callers of SortOrder and Enabled.
    ''' </summary>
    Private Sub GetSettings()
        If Me._Settings Is Nothing Then

            Dim e As New J2BasePI.PluginSettingsEventArgs
            e.SettingAction = J2BasePI.PluginSettingsEventArgs.enumSettingAction.GetValue
            e.Plugin = Me
            e.SettingName = "General"

            RaiseSettingAction(e)

            If e.SettingValue IsNot Nothing Then
                Me._Settings = clsPluginSettings.DeserializeFromXML(e.SettingValue)
            Else
                Throw New Exception("Could not get Settigns for this Plugin!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears one field; when the value actually changes, SelectedIndexChanged or TextChanged
    ''' fires, so WebDataValueChanged drops that element from the XML and raises WebDataChanged.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnGenderClear.Click, btnColourClear.Click,
        btnBrandClear.Click, btnNameClear.Click, btnGroupClear.Click

        'determine which button was clicked...
        Dim BtnName = sender.Name

        ' Matches on the sender's Name, looked up late bound at run time; the Else branch runs
        ' only if another button is wired to this handler.
        Select Case BtnName
            Case btnGenderClear.Name
                Me.cmbGender.SelectedIndex = -1


            Case btnColourClear.Name
                Me.cmbColour.SelectedIndex = -1


            Case btnBrandClear.Name
                Me.cmbBrand.SelectedIndex = -1


            Case btnNameClear.Name
                Me.txtWebName.Text = ""


            Case btnGroupClear.Name
                Me.txtWebGroup.Text = ""


            Case Else
                Throw New NotImplementedException(String.Format("Click event for button '{0}' is not yet implemented!", sender.name))
        End Select
    End Sub
End Class
