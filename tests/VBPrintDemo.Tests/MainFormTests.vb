<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MainFormTests
	Implements IDisposable

	''' <summary>
	''' xUnit builds a new instance of this class for each test, so every test gets its own empty
	''' temporary folder, and each test's files can be counted with Written.
	''' </summary>
	Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
	Private ReadOnly form As New VBPrintDemo.MainForm()

	''' <summary>
	''' The variable is set before the form is shown, so a printer opened with an empty port writes
	''' into this test's folder; the stub's OpenPrinter returns -1 if the variable names no existing
	''' folder.
	''' </summary>
	Public Sub New()
		Directory.CreateDirectory(folder)
		Environment.SetEnvironmentVariable("PRINTDRIVERNET_OUTPUT", folder)
		form.Show()
	End Sub

	''' <summary>
	''' The whole folder is deleted with its contents, so files a test writes or saves there need no
	''' cleanup of their own.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		form.Dispose()
		Directory.Delete(folder, True)
	End Sub

	''' <summary>
	''' The search includes nested controls such as tab pages, and it takes the first match; a name
	''' with no match throws because index 0 does not exist.
	''' </summary>
	Private Function Find(Of T As Control)(ByVal name As String) As T
		Return CType(form.Controls.Find(name, True)(0), T)
	End Function

	''' <summary>
	''' Runs action and answers the window it opens with reply, from a timer that runs in that
	''' window's own message loop. Returns the text that a message box showed.
	''' </summary>
	Private Function Answer(ByVal action As Action, ByVal reply As Action(Of Form)) As String
		Dim shown As String = Nothing
		' The tick fires only while some message loop runs, here the loop of the modal window that
		' action opens, so the reply comes from inside that window's loop while action is still
		' blocked.
		Dim timer As New Timer() With {.Interval = 100}
		AddHandler timer.Tick, Sub()
			For Each open As Form In Application.OpenForms
				If open IsNot form Then
					' Stopping before reply keeps a later tick from answering the same window
					' again while reply runs.
					timer.Stop()
					' Mono's message box draws its text itself and keeps it in this field.
					Dim text = open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
					' When the window has no such field, as with a file dialog, shown stays
					' Nothing.
					If text IsNot Nothing Then shown = CStr(text.GetValue(open))
					reply(open)
					Return
				End If
			Next
		End Sub
		timer.Start()
		action()
		timer.Dispose()
		Return shown
	End Function

	Private Sub ClickTagged()
		' A user's click toggles the check box in OnClick, which raises the Click event.
		Dim box = Find(Of CheckBox)("CheckBoxTagged")
		GetType(CheckBox).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
	End Sub

	Private Function Written() As String()
		Return Directory.GetFiles(folder)
	End Function

	<Fact>
	Public Sub StartShowsTheDefaults()
		Dim defaults As String = Nothing
		' Main starts a separate form of its own, not the fixture's form, and Main returns only
		' after the reply closes that form.
		Answer(AddressOf VBPrintDemo.MainForm.Main, Sub(started)
			Dim types = CType(started.Controls.Find("comboBoxType", True)(0), ComboBox).Items.Cast(Of String)()
			defaults = String.Join(" ", types) & " | " & String.Join(" | ", From name In {"TextBox", "comboBoxType", "textBoxScale", "textBoxHeight", "comboBoxTextPosition", "comboBoxTextAlign", "comboBoxTextSize"} Select started.Controls.Find(name, True)(0).Text)
			started.Close()
		End Sub)
		' The combo box lists the barcode types in the same order as Printer.EBarcodeType, and the
		' index choices below depend on that order.
		Assert.Equal("UPCA UPCE EAN13 EAN8 CODE39 ITF CODABAR CODE93 CODE128 PDF417 CODE128AUTO EAN128AUTO | Sample text to print. | UPCA | 2 | 90 | NoPrint | Left | FONTA", defaults)
	End Sub

	<Fact>
	Public Sub PrintDirectWritesTheTextAndALineFeed()
		Find(Of Button)("ButtonPrintDirect").PerformClick()
		Assert.Equal("Sample text to print." & vbLf, File.ReadAllText(Path.Combine(folder, "direct.prn")))
	End Sub

	<Fact>
	Public Sub FileExitClosesTheWindow()
		' MenuItems(0).MenuItems(0) is the first item of the first top-level menu.
		form.Menu.MenuItems(0).MenuItems(0).PerformClick()
		Assert.True(form.IsDisposed)
	End Sub

	<Fact>
	Public Sub TaggedSwitchesTheSampleText()
		ClickTagged()
		Assert.StartsWith("[FI]" & vbCrLf & "[FA][DW+]", Find(Of TextBox)("TextBox").Text)
		ClickTagged()
		Assert.Equal("Sample text to print.", Find(Of TextBox)("TextBox").Text)
	End Sub

	<Fact>
	Public Sub PrintTaggedSendsTheTextWithoutLineBreaks()
		ClickTagged()
		Find(Of Button)("ButtonPrintTagged").PerformClick()
		Dim sent = File.ReadAllText(Path.Combine(folder, "tagged.prn"))
		Assert.StartsWith("[FI][FA][DW+][DH+]   LARGE FONT", sent)
		' The sent bytes match the box's text once each CRLF is removed, so no line break reaches
		' the printer.
		Assert.Equal(Find(Of TextBox)("TextBox").Text.Replace(vbCrLf, ""), sent)
	End Sub

	<Fact>
	Public Sub PrintGraphicsDrawsTheTextAtTheTopOfOnePage()
		Find(Of Button)("ButtonPrintGraphics").PerformClick()
		Assert.Equal({Path.Combine(folder, "page1.png")}, Written())
		Using page As New Bitmap(Path.Combine(folder, "page1.png"))
			Assert.Equal(New Size(384, 400), page.Size)
			' Rows 0 to 19 must hold at least one dark pixel, meaning red below 128; Range(40,
			' 360) then covers rows 40 to 399, and every pixel there must be pure white.
			Assert.Contains(True, From y In Enumerable.Range(0, 20) From x In Enumerable.Range(0, 384) Select page.GetPixel(x, y).R < 128)
			Assert.DoesNotContain(False, From y In Enumerable.Range(40, 360) From x In Enumerable.Range(0, 384) Select page.GetPixel(x, y).ToArgb() = Color.White.ToArgb())
		End Using
	End Sub

	<Fact>
	Public Sub PrintBarcodeSendsTheChosenSettings()
		Find(Of TabControl)("TabControl").SelectedIndex = 1
		' With the order shown in StartShowsTheDefaults, index 2 selects EAN13.
		Find(Of ComboBox)("comboBoxType").SelectedIndex = 2
		Find(Of TextBox)("textBoxBarcodeData").Text = "4006381333931"
		Find(Of TextBox)("textBoxScale").Text = ""
		' An empty scale fails to parse, so the click shows the parse error's text in a message
		' box; the Assert.Empty check that follows confirms that barcode.txt was never created.
		Assert.Equal("Input string was not in a correct format.", Answer(AddressOf Find(Of Button)("ButtonPrintBarcode").PerformClick, Sub(box) box.Close()))
		Assert.Empty(Written())
		Find(Of TextBox)("textBoxScale").Text = "3"
		Find(Of TextBox)("textBoxHeight").Text = "50"
		' Indexes 2, 3 and 1 give Below, LeftVert and FONTB, as the expected line below confirms.
		Find(Of ComboBox)("comboBoxTextPosition").SelectedIndex = 2
		Find(Of ComboBox)("comboBoxTextAlign").SelectedIndex = 3
		Find(Of ComboBox)("comboBoxTextSize").SelectedIndex = 1
		Find(Of Button)("ButtonPrintBarcode").PerformClick()
		Assert.Equal("EAN13 scale=3 height=50 text=Below align=LeftVert font=FONTB data=4006381333931" & vbLf, File.ReadAllText(Path.Combine(folder, "barcode.txt")))
	End Sub

	<Fact>
	Public Sub LoadImagePutsTheChosenFileIntoThePicture()
		' The bitmap is saved inside the test folder, so the folder's deletion in Dispose removes
		' it too.
		Dim file = Path.Combine(folder, "image.bmp")
		Using image As New Bitmap(5, 7)
			image.Save(file, Imaging.ImageFormat.Bmp)
		End Using
		Find(Of TabControl)("TabControl").SelectedIndex = 2
		Answer(AddressOf Find(Of Button)("ButtonLoadImage").PerformClick, Sub(dialog)
			Dim controls = dialog.Controls.Cast(Of Control)()
			' The open dialog is driven through its own controls: its editable combo box takes the
			' file name, and its button whose text contains "Open" accepts it.
			controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = file
			controls.OfType(Of Button)().First(Function(button) button.Text.Contains("Open")).PerformClick()
		End Sub)
		Assert.Equal(New Size(5, 7), Find(Of PictureBox)("PictureBoxImage").Image.Size)
	End Sub

	<Fact>
	Public Sub PrintImageNeedsAnImageAndPrintsItAPageHighAtATime()
		Find(Of TabControl)("TabControl").SelectedIndex = 2
		' With no image loaded, the click shows this message instead of opening a printer, so no
		' page file appears.
		Assert.Equal("No image loaded.", Answer(AddressOf Find(Of Button)("ButtonPrintImage").PerformClick, Sub(box) box.Close()))
		Assert.Empty(Written())
		' The page is 400 pixels high, so 1000 rows make three pages: rows 0 to 399, 400 to 799,
		' and 800 to 999. The red band at rows 800 to 999 therefore fills rows 0 to 199 of page 3.
		Dim image As New Bitmap(50, 1000)
		Using g = Graphics.FromImage(image)
			g.Clear(Color.Blue)
			g.FillRectangle(Brushes.Red, 0, 800, 50, 200)
		End Using
		Find(Of PictureBox)("PictureBoxImage").Image = image
		Find(Of Button)("ButtonPrintImage").PerformClick()
		Assert.Equal(3, Written().Length)
		Using page As New Bitmap(Path.Combine(folder, "page3.png"))
			' Row 200 of page 3 lies past the image's last row, so it stays white.
			Assert.Equal({Color.Red.ToArgb(), Color.Red.ToArgb(), Color.White.ToArgb()}, {page.GetPixel(0, 0).ToArgb(), page.GetPixel(0, 199).ToArgb(), page.GetPixel(0, 200).ToArgb()})
		End Using
	End Sub

	<Fact>
	Public Sub NoPrinterShowsAnErrorAndWritesNothing()
		' Clearing the variable leaves the stub's OpenPrinter with no folder, so it returns -1.
		Environment.SetEnvironmentVariable("PRINTDRIVERNET_OUTPUT", Nothing)
		Assert.Equal("Failed to open printer connection.", Answer(AddressOf Find(Of Button)("ButtonPrintDirect").PerformClick, Sub(box) box.Close()))
		Assert.Empty(Written())
	End Sub
End Class
