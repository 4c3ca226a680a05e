<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPI
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPI))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnGroupClear = New J2.myPictureButton()
        Me.MyLabel5 = New J2.myLabel()
        Me.btnBrandClear = New J2.myPictureButton()
        Me.MyLabel2 = New J2.myLabel()
        Me.MyLabel3 = New J2.myLabel()
        Me.cmbGender = New J2.myComboBox()
        Me.MyLabel1 = New J2.myLabel()
        Me.btnMenu = New J2.myButton()
        Me.btnGenderClear = New J2.myPictureButton()
        Me.cmbColour = New J2.myComboBox()
        Me.cmbBrand = New J2.myComboBox()
        Me.btnColourClear = New J2.myPictureButton()
        Me.MyLabel4 = New J2.myLabel()
        Me.txtWebGroup = New J2.myTextBox()
        Me.btnNameClear = New J2.myPictureButton()
        Me.txtWebName = New J2.myTextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnGroupClear, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.MyLabel5, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.btnBrandClear, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.MyLabel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.MyLabel3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbGender, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.MyLabel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnMenu, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnGenderClear, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbColour, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbBrand, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnColourClear, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.MyLabel4, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtWebGroup, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.btnNameClear, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtWebName, 1, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.45454!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.45454!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(418, 244)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnGroupClear
        '
        Me.btnGroupClear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGroupClear.ImageResource = Global.J2Resources.enumImages.Delete_20x20
        Me.btnGroupClear.Location = New System.Drawing.Point(401, 169)
        Me.btnGroupClear.Name = "btnGroupClear"
        Me.btnGroupClear.OnlyNonTransparentAreasAreClickable = False
        Me.btnGroupClear.Size = New System.Drawing.Size(14, 21)
        Me.btnGroupClear.TabIndex = 15
        '
        'MyLabel5
        '
        Me.MyLabel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLabel5.AutoSize = True
        Me.MyLabel5.Location = New System.Drawing.Point(9, 170)
        Me.MyLabel5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.MyLabel5.Name = "MyLabel5"
        Me.MyLabel5.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.MyLabel5.Size = New System.Drawing.Size(39, 16)
        Me.MyLabel5.TabIndex = 13
        Me.MyLabel5.Text = "G&roup:"
        '
        'btnBrandClear
        '
        Me.btnBrandClear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBrandClear.ImageResource = Global.J2Resources.enumImages.Delete_20x20
        Me.btnBrandClear.Location = New System.Drawing.Point(401, 106)
        Me.btnBrandClear.Name = "btnBrandClear"
        Me.btnBrandClear.OnlyNonTransparentAreasAreClickable = False
        Me.btnBrandClear.Size = New System.Drawing.Size(14, 21)
        Me.btnBrandClear.TabIndex = 9
        '
        'MyLabel2
        '
        Me.MyLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLabel2.AutoSize = True
        Me.MyLabel2.Location = New System.Drawing.Point(8, 80)
        Me.MyLabel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.MyLabel2.Name = "MyLabel2"
        Me.MyLabel2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.MyLabel2.Size = New System.Drawing.Size(40, 16)
        Me.MyLabel2.TabIndex = 3
        Me.MyLabel2.Text = "&Colour:"
        '
        'MyLabel3
        '
        Me.MyLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLabel3.AutoSize = True
        Me.MyLabel3.Location = New System.Drawing.Point(10, 107)
        Me.MyLabel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.MyLabel3.Name = "MyLabel3"
        Me.MyLabel3.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.MyLabel3.Size = New System.Drawing.Size(38, 16)
        Me.MyLabel3.TabIndex = 7
        Me.MyLabel3.Text = "&Brand:"
        '
        'cmbGender
        '
        Me.cmbGender.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbGender.FormattingEnabled = True
        Me.cmbGender.Location = New System.Drawing.Point(54, 52)
        Me.cmbGender.Name = "cmbGender"
        Me.cmbGender.Size = New System.Drawing.Size(341, 21)
        Me.cmbGender.TabIndex = 1
        '
        'MyLabel1
        '
        Me.MyLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLabel1.AutoSize = True
        Me.MyLabel1.Location = New System.Drawing.Point(3, 53)
        Me.MyLabel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.MyLabel1.Name = "MyLabel1"
        Me.MyLabel1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.MyLabel1.Size = New System.Drawing.Size(45, 16)
        Me.MyLabel1.TabIndex = 0
        Me.MyLabel1.Text = "&Gender:"
        '
        'btnMenu
        '
        Me.btnMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMenu.AutoSize = True
        Me.btnMenu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Location = New System.Drawing.Point(401, 3)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(14, 12)
        Me.btnMenu.TabIndex = 11
        Me.btnMenu.UseVisualStyleBackColor = True
        '
        'btnGenderClear
        '
        Me.btnGenderClear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGenderClear.ImageResource = Global.J2Resources.enumImages.Delete_20x20
        Me.btnGenderClear.Location = New System.Drawing.Point(401, 52)
        Me.btnGenderClear.Name = "btnGenderClear"
        Me.btnGenderClear.OnlyNonTransparentAreasAreClickable = False
        Me.btnGenderClear.Size = New System.Drawing.Size(14, 21)
        Me.btnGenderClear.TabIndex = 2
        '
        'cmbColour
        '
        Me.cmbColour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbColour.FormattingEnabled = True
        Me.cmbColour.Location = New System.Drawing.Point(54, 79)
        Me.cmbColour.Name = "cmbColour"
        Me.cmbColour.Size = New System.Drawing.Size(341, 21)
        Me.cmbColour.TabIndex = 4
        '
        'cmbBrand
        '
        Me.cmbBrand.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbBrand.FormattingEnabled = True
        Me.cmbBrand.Location = New System.Drawing.Point(54, 106)
        Me.cmbBrand.Name = "cmbBrand"
        Me.cmbBrand.Size = New System.Drawing.Size(341, 21)
        Me.cmbBrand.TabIndex = 8
        '
        'btnColourClear
        '
        Me.btnColourClear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnColourClear.ImageResource = Global.J2Resources.enumImages.Delete_20x20
        Me.btnColourClear.Location = New System.Drawing.Point(401, 79)
        Me.btnColourClear.Name = "btnColourClear"
        Me.btnColourClear.OnlyNonTransparentAreasAreClickable = False
        Me.btnColourClear.Size = New System.Drawing.Size(14, 21)
        Me.btnColourClear.TabIndex = 5
        '
        'MyLabel4
        '
        Me.MyLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLabel4.AutoSize = True
        Me.MyLabel4.Location = New System.Drawing.Point(10, 143)
        Me.MyLabel4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.MyLabel4.Name = "MyLabel4"
        Me.MyLabel4.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.MyLabel4.Size = New System.Drawing.Size(38, 16)
        Me.MyLabel4.TabIndex = 10
        Me.MyLabel4.Text = "&Name:"
        '
        'txtWebGroup
        '
        Me.txtWebGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtWebGroup.Location = New System.Drawing.Point(54, 169)
        Me.txtWebGroup.Name = "txtWebGroup"
        Me.txtWebGroup.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtWebGroup.Size = New System.Drawing.Size(341, 20)
        Me.txtWebGroup.TabIndex = 14
        '
        'btnNameClear
        '
        Me.btnNameClear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNameClear.ImageResource = Global.J2Resources.enumImages.Delete_20x20
        Me.btnNameClear.Location = New System.Drawing.Point(401, 142)
        Me.btnNameClear.Name = "btnNameClear"
        Me.btnNameClear.OnlyNonTransparentAreasAreClickable = False
        Me.btnNameClear.Size = New System.Drawing.Size(14, 21)
        Me.btnNameClear.TabIndex = 12
        '
        'txtWebName
        '
        Me.txtWebName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtWebName.Location = New System.Drawing.Point(54, 142)
        Me.txtWebName.Name = "txtWebName"
        Me.txtWebName.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtWebName.Size = New System.Drawing.Size(341, 20)
        Me.txtWebName.TabIndex = 11
        '
        'ucPI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        MyBase.Name = "ucPI"
        Me.Size = New System.Drawing.Size(418, 244)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents MyLabel2 As J2.myLabel
    Friend WithEvents MyLabel3 As J2.myLabel
    Friend WithEvents btnMenu As J2.myButton
    Friend WithEvents cmbGender As J2.myComboBox
    Friend WithEvents MyLabel1 As J2.myLabel
    Friend WithEvents btnGenderClear As J2.myPictureButton
    Friend WithEvents cmbColour As J2.myComboBox
    Friend WithEvents cmbBrand As J2.myComboBox
    Friend WithEvents btnBrandClear As J2.myPictureButton
    Friend WithEvents btnColourClear As J2.myPictureButton
    Friend WithEvents btnGroupClear As J2.myPictureButton
    Friend WithEvents MyLabel5 As J2.myLabel
    Friend WithEvents MyLabel4 As J2.myLabel
    Friend WithEvents txtWebGroup As J2.myTextBox
    Friend WithEvents btnNameClear As J2.myPictureButton
    Friend WithEvents txtWebName As J2.myTextBox
End Class
