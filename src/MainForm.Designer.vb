<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
	Inherits System.Windows.Forms.Form
	
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Private mainMenu As System.Windows.Forms.MainMenu
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.mainMenu = New System.Windows.Forms.MainMenu()
		Me.MenuItemFile = New System.Windows.Forms.MenuItem()
		Me.MenuItemExit = New System.Windows.Forms.MenuItem()
		Me.TabControl = New System.Windows.Forms.TabControl()
		Me.TabPagePrintText = New System.Windows.Forms.TabPage()
		Me.NumericUpDownFontSize = New System.Windows.Forms.NumericUpDown()
		Me.LabelFontSize = New System.Windows.Forms.Label()
		Me.ButtonPrintGraphics = New System.Windows.Forms.Button()
		Me.ButtonPrintTagged = New System.Windows.Forms.Button()
		Me.CheckBoxTagged = New System.Windows.Forms.CheckBox()
		Me.ButtonPrintDirect = New System.Windows.Forms.Button()
		Me.TextBox = New System.Windows.Forms.TextBox()
		Me.TabPagePrintBarcode = New System.Windows.Forms.TabPage()
		Me.ButtonPrintBarcode = New System.Windows.Forms.Button()
		Me.comboBoxTextSize = New System.Windows.Forms.ComboBox()
		Me.labelTextSize = New System.Windows.Forms.Label()
		Me.comboBoxTextAlign = New System.Windows.Forms.ComboBox()
		Me.labelTextAlign = New System.Windows.Forms.Label()
		Me.comboBoxTextPosition = New System.Windows.Forms.ComboBox()
		Me.labelTextPosition = New System.Windows.Forms.Label()
		Me.textBoxHeight = New System.Windows.Forms.TextBox()
		Me.labelHeight = New System.Windows.Forms.Label()
		Me.textBoxScale = New System.Windows.Forms.TextBox()
		Me.labelScale = New System.Windows.Forms.Label()
		Me.textBoxBarcodeData = New System.Windows.Forms.TextBox()
		Me.labelData = New System.Windows.Forms.Label()
		Me.comboBoxType = New System.Windows.Forms.ComboBox()
		Me.labelType = New System.Windows.Forms.Label()
		Me.TabPagePrintImage = New System.Windows.Forms.TabPage()
		Me.ButtonLoadImage = New System.Windows.Forms.Button()
		Me.PictureBoxImage = New System.Windows.Forms.PictureBox()
		Me.OpenFileDialogImage = New System.Windows.Forms.OpenFileDialog()
		Me.ButtonPrintImage = New System.Windows.Forms.Button()
		Me.TabControl.SuspendLayout()
		Me.TabPagePrintText.SuspendLayout()
		Me.TabPagePrintBarcode.SuspendLayout()
		Me.TabPagePrintImage.SuspendLayout()
		Me.SuspendLayout()
		'
		'mainMenu
		'
		Me.mainMenu.MenuItems.Add(Me.MenuItemFile)
		'
		'MenuItemFile
		'
		Me.MenuItemFile.MenuItems.Add(Me.MenuItemExit)
		Me.MenuItemFile.Text = "File"
		'
		'MenuItemExit
		'
		Me.MenuItemExit.Text = "Exit"
		'
		'TabControl
		'
		Me.TabControl.Controls.Add(Me.TabPagePrintText)
		Me.TabControl.Controls.Add(Me.TabPagePrintBarcode)
		Me.TabControl.Controls.Add(Me.TabPagePrintImage)
		Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TabControl.Location = New System.Drawing.Point(0, 0)
		Me.TabControl.Name = "TabControl"
		Me.TabControl.SelectedIndex = 0
		Me.TabControl.Size = New System.Drawing.Size(240, 268)
		Me.TabControl.TabIndex = 2
		'
		'TabPagePrintText
		'
		Me.TabPagePrintText.Controls.Add(Me.NumericUpDownFontSize)
		Me.TabPagePrintText.Controls.Add(Me.LabelFontSize)
		Me.TabPagePrintText.Controls.Add(Me.ButtonPrintGraphics)
		Me.TabPagePrintText.Controls.Add(Me.ButtonPrintTagged)
		Me.TabPagePrintText.Controls.Add(Me.CheckBoxTagged)
		Me.TabPagePrintText.Controls.Add(Me.ButtonPrintDirect)
		Me.TabPagePrintText.Controls.Add(Me.TextBox)
		Me.TabPagePrintText.Location = New System.Drawing.Point(0, 0)
		Me.TabPagePrintText.Name = "TabPagePrintText"
		Me.TabPagePrintText.Size = New System.Drawing.Size(240, 245)
		Me.TabPagePrintText.Text = "Print Text"
		'
		'NumericUpDownFontSize
		'
		Me.NumericUpDownFontSize.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
		Me.NumericUpDownFontSize.Location = New System.Drawing.Point(74, 163)
		Me.NumericUpDownFontSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.NumericUpDownFontSize.Name = "NumericUpDownFontSize"
		Me.NumericUpDownFontSize.Size = New System.Drawing.Size(52, 22)
		Me.NumericUpDownFontSize.TabIndex = 8
		Me.NumericUpDownFontSize.Value = New Decimal(New Integer() {8, 0, 0, 0})
		'
		'LabelFontSize
		'
		Me.LabelFontSize.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
		Me.LabelFontSize.Location = New System.Drawing.Point(7, 163)
		Me.LabelFontSize.Name = "LabelFontSize"
		Me.LabelFontSize.Size = New System.Drawing.Size(61, 20)
		Me.LabelFontSize.Text = "Font size"
		'
		'ButtonPrintGraphics
		'
		Me.ButtonPrintGraphics.Location = New System.Drawing.Point(132, 163)
		Me.ButtonPrintGraphics.Name = "ButtonPrintGraphics"
		Me.ButtonPrintGraphics.Size = New System.Drawing.Size(101, 22)
		Me.ButtonPrintGraphics.TabIndex = 6
		Me.ButtonPrintGraphics.Text = "Print Graphics"
		'
		'ButtonPrintTagged
		'
		Me.ButtonPrintTagged.Location = New System.Drawing.Point(132, 137)
		Me.ButtonPrintTagged.Name = "ButtonPrintTagged"
		Me.ButtonPrintTagged.Size = New System.Drawing.Size(101, 22)
		Me.ButtonPrintTagged.TabIndex = 5
		Me.ButtonPrintTagged.Text = "Print Tagged"
		'
		'CheckBoxTagged
		'
		Me.CheckBoxTagged.Location = New System.Drawing.Point(7, 111)
		Me.CheckBoxTagged.Name = "CheckBoxTagged"
		Me.CheckBoxTagged.Size = New System.Drawing.Size(75, 20)
		Me.CheckBoxTagged.TabIndex = 4
		Me.CheckBoxTagged.Text = "Tagged"
		'
		'ButtonPrintDirect
		'
		Me.ButtonPrintDirect.Location = New System.Drawing.Point(132, 111)
		Me.ButtonPrintDirect.Name = "ButtonPrintDirect"
		Me.ButtonPrintDirect.Size = New System.Drawing.Size(101, 22)
		Me.ButtonPrintDirect.TabIndex = 3
		Me.ButtonPrintDirect.Text = "Print Direct"
		'
		'TextBox
		'
		Me.TextBox.Location = New System.Drawing.Point(7, 7)
		Me.TextBox.Multiline = True
		Me.TextBox.Name = "TextBox"
		Me.TextBox.Size = New System.Drawing.Size(226, 98)
		Me.TextBox.TabIndex = 2
		Me.TextBox.Text = "TextBox"
		'
		'TabPagePrintBarcode
		'
		Me.TabPagePrintBarcode.Controls.Add(Me.ButtonPrintBarcode)
		Me.TabPagePrintBarcode.Controls.Add(Me.comboBoxTextSize)
		Me.TabPagePrintBarcode.Controls.Add(Me.labelTextSize)
		Me.TabPagePrintBarcode.Controls.Add(Me.comboBoxTextAlign)
		Me.TabPagePrintBarcode.Controls.Add(Me.labelTextAlign)
		Me.TabPagePrintBarcode.Controls.Add(Me.comboBoxTextPosition)
		Me.TabPagePrintBarcode.Controls.Add(Me.labelTextPosition)
		Me.TabPagePrintBarcode.Controls.Add(Me.textBoxHeight)
		Me.TabPagePrintBarcode.Controls.Add(Me.labelHeight)
		Me.TabPagePrintBarcode.Controls.Add(Me.textBoxScale)
		Me.TabPagePrintBarcode.Controls.Add(Me.labelScale)
		Me.TabPagePrintBarcode.Controls.Add(Me.textBoxBarcodeData)
		Me.TabPagePrintBarcode.Controls.Add(Me.labelData)
		Me.TabPagePrintBarcode.Controls.Add(Me.comboBoxType)
		Me.TabPagePrintBarcode.Controls.Add(Me.labelType)
		Me.TabPagePrintBarcode.Location = New System.Drawing.Point(0, 0)
		Me.TabPagePrintBarcode.Name = "TabPagePrintBarcode"
		Me.TabPagePrintBarcode.Size = New System.Drawing.Size(240, 245)
		Me.TabPagePrintBarcode.Text = "Print Barcode"
		'
		'ButtonPrintBarcode
		'
		Me.ButtonPrintBarcode.Location = New System.Drawing.Point(161, 179)
		Me.ButtonPrintBarcode.Name = "ButtonPrintBarcode"
		Me.ButtonPrintBarcode.Size = New System.Drawing.Size(72, 22)
		Me.ButtonPrintBarcode.TabIndex = 41
		Me.ButtonPrintBarcode.Text = "Print"
		'
		'comboBoxTextSize
		'
		Me.comboBoxTextSize.Location = New System.Drawing.Point(94, 142)
		Me.comboBoxTextSize.Name = "comboBoxTextSize"
		Me.comboBoxTextSize.Size = New System.Drawing.Size(81, 22)
		Me.comboBoxTextSize.TabIndex = 33
		'
		'labelTextSize
		'
		Me.labelTextSize.Location = New System.Drawing.Point(8, 142)
		Me.labelTextSize.Name = "labelTextSize"
		Me.labelTextSize.Size = New System.Drawing.Size(80, 20)
		Me.labelTextSize.Text = "Text size"
		'
		'comboBoxTextAlign
		'
		Me.comboBoxTextAlign.Location = New System.Drawing.Point(94, 114)
		Me.comboBoxTextAlign.Name = "comboBoxTextAlign"
		Me.comboBoxTextAlign.Size = New System.Drawing.Size(81, 22)
		Me.comboBoxTextAlign.TabIndex = 32
		'
		'labelTextAlign
		'
		Me.labelTextAlign.Location = New System.Drawing.Point(8, 114)
		Me.labelTextAlign.Name = "labelTextAlign"
		Me.labelTextAlign.Size = New System.Drawing.Size(80, 20)
		Me.labelTextAlign.Text = "Text align"
		'
		'comboBoxTextPosition
		'
		Me.comboBoxTextPosition.Location = New System.Drawing.Point(94, 86)
		Me.comboBoxTextPosition.Name = "comboBoxTextPosition"
		Me.comboBoxTextPosition.Size = New System.Drawing.Size(81, 22)
		Me.comboBoxTextPosition.TabIndex = 31
		'
		'labelTextPosition
		'
		Me.labelTextPosition.Location = New System.Drawing.Point(8, 86)
		Me.labelTextPosition.Name = "labelTextPosition"
		Me.labelTextPosition.Size = New System.Drawing.Size(80, 20)
		Me.labelTextPosition.Text = "Text position"
		'
		'textBoxHeight
		'
		Me.textBoxHeight.Location = New System.Drawing.Point(181, 63)
		Me.textBoxHeight.MaxLength = 2
		Me.textBoxHeight.Name = "textBoxHeight"
		Me.textBoxHeight.Size = New System.Drawing.Size(31, 21)
		Me.textBoxHeight.TabIndex = 30
		'
		'labelHeight
		'
		Me.labelHeight.Location = New System.Drawing.Point(128, 63)
		Me.labelHeight.Name = "labelHeight"
		Me.labelHeight.Size = New System.Drawing.Size(47, 20)
		Me.labelHeight.Text = "Height"
		'
		'textBoxScale
		'
		Me.textBoxScale.Location = New System.Drawing.Point(57, 62)
		Me.textBoxScale.MaxLength = 2
		Me.textBoxScale.Name = "textBoxScale"
		Me.textBoxScale.Size = New System.Drawing.Size(31, 21)
		Me.textBoxScale.TabIndex = 29
		'
		'labelScale
		'
		Me.labelScale.Location = New System.Drawing.Point(8, 63)
		Me.labelScale.Name = "labelScale"
		Me.labelScale.Size = New System.Drawing.Size(43, 20)
		Me.labelScale.Text = "Scale"
		'
		'textBoxBarcodeData
		'
		Me.textBoxBarcodeData.Location = New System.Drawing.Point(57, 35)
		Me.textBoxBarcodeData.MaxLength = 40
		Me.textBoxBarcodeData.Name = "textBoxBarcodeData"
		Me.textBoxBarcodeData.Size = New System.Drawing.Size(155, 21)
		Me.textBoxBarcodeData.TabIndex = 28
		'
		'labelData
		'
		Me.labelData.Location = New System.Drawing.Point(8, 35)
		Me.labelData.Name = "labelData"
		Me.labelData.Size = New System.Drawing.Size(43, 20)
		Me.labelData.Text = "Data"
		'
		'comboBoxType
		'
		Me.comboBoxType.Location = New System.Drawing.Point(57, 7)
		Me.comboBoxType.Name = "comboBoxType"
		Me.comboBoxType.Size = New System.Drawing.Size(106, 22)
		Me.comboBoxType.TabIndex = 27
		'
		'labelType
		'
		Me.labelType.Location = New System.Drawing.Point(8, 7)
		Me.labelType.Name = "labelType"
		Me.labelType.Size = New System.Drawing.Size(43, 20)
		Me.labelType.Text = "Type"
		'
		'TabPagePrintImage
		'
		Me.TabPagePrintImage.Controls.Add(Me.ButtonPrintImage)
		Me.TabPagePrintImage.Controls.Add(Me.ButtonLoadImage)
		Me.TabPagePrintImage.Controls.Add(Me.PictureBoxImage)
		Me.TabPagePrintImage.Location = New System.Drawing.Point(0, 0)
		Me.TabPagePrintImage.Name = "TabPagePrintImage"
		Me.TabPagePrintImage.Size = New System.Drawing.Size(240, 245)
		Me.TabPagePrintImage.Text = "Print Image"
		'
		'ButtonLoadImage
		'
		Me.ButtonLoadImage.Location = New System.Drawing.Point(7, 220)
		Me.ButtonLoadImage.Name = "ButtonLoadImage"
		Me.ButtonLoadImage.Size = New System.Drawing.Size(72, 22)
		Me.ButtonLoadImage.TabIndex = 43
		Me.ButtonLoadImage.Text = "Load"
		'
		'PictureBoxImage
		'
		Me.PictureBoxImage.Location = New System.Drawing.Point(7, 7)
		Me.PictureBoxImage.Name = "PictureBoxImage"
		Me.PictureBoxImage.Size = New System.Drawing.Size(226, 206)
		Me.PictureBoxImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		'
		'OpenFileDialogImage
		'
		Me.OpenFileDialogImage.Filter = "Bitmap files|*.bmp|Jpeg files|*.jpg|All files|*.*"
		Me.OpenFileDialogImage.InitialDirectory = "\"
		'
		'ButtonPrintImage
		'
		Me.ButtonPrintImage.Location = New System.Drawing.Point(161, 219)
		Me.ButtonPrintImage.Name = "ButtonPrintImage"
		Me.ButtonPrintImage.Size = New System.Drawing.Size(72, 22)
		Me.ButtonPrintImage.TabIndex = 45
		Me.ButtonPrintImage.Text = "Print"
		'
		'MainForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoScroll = True
		Me.ClientSize = New System.Drawing.Size(240, 268)
		Me.Controls.Add(Me.TabControl)
		Me.Menu = Me.mainMenu
		Me.MinimizeBox = False
		Me.Name = "MainForm"
		Me.Text = "VBPrintDemo"
		Me.TabControl.ResumeLayout(False)
		Me.TabPagePrintText.ResumeLayout(False)
		Me.TabPagePrintBarcode.ResumeLayout(False)
		Me.TabPagePrintImage.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
	Friend WithEvents TabControl As System.Windows.Forms.TabControl
	Friend WithEvents TabPagePrintText As System.Windows.Forms.TabPage
	Friend WithEvents MenuItemFile As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItemExit As System.Windows.Forms.MenuItem
	Friend WithEvents ButtonPrintDirect As System.Windows.Forms.Button
	Friend WithEvents TextBox As System.Windows.Forms.TextBox
	Friend WithEvents CheckBoxTagged As System.Windows.Forms.CheckBox
	Friend WithEvents ButtonPrintTagged As System.Windows.Forms.Button
	Friend WithEvents ButtonPrintGraphics As System.Windows.Forms.Button
	Friend WithEvents LabelFontSize As System.Windows.Forms.Label
	Friend WithEvents NumericUpDownFontSize As System.Windows.Forms.NumericUpDown
	Friend WithEvents TabPagePrintBarcode As System.Windows.Forms.TabPage
	Friend WithEvents ButtonPrintBarcode As System.Windows.Forms.Button
	Private WithEvents comboBoxTextSize As System.Windows.Forms.ComboBox
	Private WithEvents labelTextSize As System.Windows.Forms.Label
	Private WithEvents comboBoxTextAlign As System.Windows.Forms.ComboBox
	Private WithEvents labelTextAlign As System.Windows.Forms.Label
	Private WithEvents comboBoxTextPosition As System.Windows.Forms.ComboBox
	Private WithEvents labelTextPosition As System.Windows.Forms.Label
	Private WithEvents textBoxHeight As System.Windows.Forms.TextBox
	Private WithEvents labelHeight As System.Windows.Forms.Label
	Private WithEvents textBoxScale As System.Windows.Forms.TextBox
	Private WithEvents labelScale As System.Windows.Forms.Label
	Private WithEvents textBoxBarcodeData As System.Windows.Forms.TextBox
	Private WithEvents labelData As System.Windows.Forms.Label
	Private WithEvents comboBoxType As System.Windows.Forms.ComboBox
	Private WithEvents labelType As System.Windows.Forms.Label
	Friend WithEvents TabPagePrintImage As System.Windows.Forms.TabPage
	Friend WithEvents PictureBoxImage As System.Windows.Forms.PictureBox
	Friend WithEvents ButtonLoadImage As System.Windows.Forms.Button
	Friend WithEvents OpenFileDialogImage As System.Windows.Forms.OpenFileDialog
	Friend WithEvents ButtonPrintImage As System.Windows.Forms.Button
End Class
