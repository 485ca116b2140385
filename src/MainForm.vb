' Implements a Windows Forms demo that sends text, tagged text, drawn graphics, barcodes and
' images to a printer through PrintDriverNet.Printer. Every print handler makes its own Printer,
' opens it, does one kind of output, closes it, and disposes it in a Finally block. Any failure
' shows up as an exception message box. The graphics and image handlers must call, in order,
' GetGraphicsPageSize, GetDC, StartDoc, then StartPage and EndPage for each page, then EndDoc. The
' barcode handler turns the combo boxes' selected indexes into the printer's enum values, so the
' order of the combo box items filled at load matters.
Imports System.Text

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

	Private normalText As String = "Sample text to print."

	''' <summary>
	''' The vbCrLf joins only make the sample readable in the text box; ButtonPrintTagged_Click
	''' strips every CR and LF before sending, so only the bracketed tags shape the printed lines.
	''' </summary>
	Private taggedText As String = "[FI]" & vbCrLf _
	 & "[FA][DW+][DH+]   LARGE FONT[DW-][DH-][LF]" & vbCrLf _
	 & "[LF]" & vbCrLf _
	 & "Normal[LF]" & vbCrLf _
	 & "[B+]Bold[B-][LF]" & vbCrLf _
	 & "[I+]Italic[I-][LF]" & vbCrLf _
	 & "[U+]Underlined[U-][LF]" & vbCrLf _
	 & "[DW+][DH+]Diff[DH-]erent[DW-] [DH+]sizes[DH-] chars[LF]" & vbCrLf _
	 & "[LF][LF]" & vbCrLf _
	 & "[FB][DW+][DH+]      SMALL FONT[DW-][DH-][LF]" & vbCrLf _
	 & "[LF]" & vbCrLf _
	 & "Normal[LF]" & vbCrLf _
	 & "[B+]Bold[B-][LF]" & vbCrLf _
	 & "[I+]Italic[I-][LF]" & vbCrLf _
	 & "[U+]Underlined[U-][LF]" & vbCrLf _
	 & "[DW+][DH+]Diff[DH-]erent[DW-] [DH+]sizes[DH-] chars[LF]" & vbCrLf _
	 & "[FA][LF][LF][LF]"

	Public Sub New()
		'
		' Required for Windows Form Designer support
		'
		InitializeComponent()
	End Sub

	Public Shared Sub Main()
		' Runs the My.Forms default instance, so the form the user sees is that shared instance.
		Application.Run(My.Forms.MainForm)
	End Sub

	Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		TextBox.Text = normalText
	
		' Items are added in a fixed order because ButtonPrintBarcode_Click casts each
		' SelectedIndex straight to a printer enum; reordering or inserting items here changes
		' which barcode type is printed.
		comboBoxType.Items.Clear()
		comboBoxType.Items.Add("UPCA")
		comboBoxType.Items.Add("UPCE")
		comboBoxType.Items.Add("EAN13")
		comboBoxType.Items.Add("EAN8")
		comboBoxType.Items.Add("CODE39")
		comboBoxType.Items.Add("ITF")
		comboBoxType.Items.Add("CODABAR")
		comboBoxType.Items.Add("CODE93")
		comboBoxType.Items.Add("CODE128")
		comboBoxType.Items.Add("PDF417")
		comboBoxType.Items.Add("CODE128AUTO")
		comboBoxType.Items.Add("EAN128AUTO")
		' Selecting index 0 on each combo box ensures no SelectedIndex is -1 when the barcode
		' handler casts it.
		comboBoxType.SelectedIndex = 0

		' Both values are plain text and are only parsed with Convert.ToInt32 at print time, so
		' bad input shows an error only when printing.
		textBoxScale.Text = "2"
		textBoxHeight.Text = "90"

		comboBoxTextPosition.Items.Clear()
		comboBoxTextPosition.Items.Add("NoPrint")
		comboBoxTextPosition.Items.Add("Above")
		comboBoxTextPosition.Items.Add("Below")
		comboBoxTextPosition.Items.Add("AboveAndBelow")
		comboBoxTextPosition.SelectedIndex = 0

		comboBoxTextAlign.Items.Clear()
		comboBoxTextAlign.Items.Add("Left")
		comboBoxTextAlign.Items.Add("Center")
		comboBoxTextAlign.Items.Add("Right")
		comboBoxTextAlign.Items.Add("LeftVert")
		comboBoxTextAlign.Items.Add("CenterVert")
		comboBoxTextAlign.Items.Add("RightVert")
		comboBoxTextAlign.SelectedIndex = 0

		comboBoxTextSize.Items.Clear()
		comboBoxTextSize.Items.Add("FONTA")
		comboBoxTextSize.Items.Add("FONTB")
		comboBoxTextSize.SelectedIndex = 0
	End Sub

	Private Sub MenuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemExit.Click
		Me.Close()
	End Sub

	Private Sub CheckBoxTagged_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxTagged.Click
		If CheckBoxTagged.Checked Then
			' Replaces whatever the user typed; toggling back loads normalText again rather than
			' restoring edits.
			TextBox.Text = taggedText
		Else
			TextBox.Text = normalText
		End If
	End Sub

	Private Sub ButtonPrintDirect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintDirect.Click
		Dim printer As PrintDriverNet.Printer
		printer = New PrintDriverNet.Printer()
		Try
			' A negative return is the failure signal for every Printer call in this form, and is
			' turned into an exception so the Catch shows it and Finally still disposes the
			' printer.
			If printer.OpenPrinter(False, "") < 0 Then
				Throw New Exception("Failed to open printer connection.")
			End If
			Dim bytes As Byte()
			' Code page 1252 maps each character to one byte. A trailing LF is appended so the raw
			' data ends with a line feed. The bytes go to the printer unchanged.
			bytes = System.Text.Encoding.GetEncoding(1252).GetBytes(TextBox.Text & vbLf)
			If printer.WritePrinterDirect(bytes, bytes.Length) < 0 Then
				Throw New Exception("Failed to send data to printer.")
			End If
			If printer.ClosePrinter() < 0 Then
				Throw New Exception("Failed to close printer connection.")
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		Finally
			printer.Dispose()
		End Try
	End Sub

	Private Sub ButtonPrintTagged_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintTagged.Click
		Dim printer As PrintDriverNet.Printer
		Dim bytes As Byte()
		Dim i As Integer
		printer = New PrintDriverNet.Printer()
		Try
			If printer.OpenPrinter(False, "") < 0 Then
				Throw New Exception("Failed to open printer connection.")
			End If
			' Filter out all newline characters; the printer doesn't treat them as whitespace,
			' and they break printing of tagged text.
			Dim sb As StringBuilder
			' Capacity is the full text length, the upper bound because filtering only removes
			' characters.
			sb = New StringBuilder(TextBox.Text.Length)
			For i = 0 To (TextBox.Text.Length - 1)
				' Both CR and LF are dropped one by one, so "A[LF]" & vbCrLf & "B" becomes
				' "A[LF]B".
				If ((TextBox.Text.Chars(i) <> vbCr.Chars(0)) And (TextBox.Text.Chars(i) <> vbLf.Chars(0))) Then
					sb.Append(TextBox.Text.Chars(i))
				End If
			Next
			bytes = System.Text.Encoding.GetEncoding(1252).GetBytes(sb.ToString())
			If printer.PrintTaggedText(bytes, bytes.Length) < 0 Then
				Throw New Exception("Failed to print tagged text.")
			End If
			If printer.ClosePrinter() < 0 Then
				Throw New Exception("Failed to close printer connection.")
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		Finally
			printer.Dispose()
		End Try
	End Sub

	Private Sub ButtonPrintGraphics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintGraphics.Click
		Dim printer As PrintDriverNet.Printer
		printer = New PrintDriverNet.Printer()
		Dim g As Graphics = Nothing
		Try
			If printer.OpenPrinter(False, "") < 0 Then
				Throw New Exception("Failed to open printer connection.")
			End If
			Dim pageSize As PrintDriverNet.Printer.Size
			' Get printer page size.
			printer.GetGraphicsPageSize(pageSize)
			' Create graphics device context.
			g = Graphics.FromHdc(printer.GetDC())
			' Start document.
			If printer.StartDoc("") < 0 Then
				Throw New Exception("Failed to start graphics document.")
			End If
			' Start first page.
			If printer.StartPage() < 0 Then
				' StartDoc has already succeeded here, so the document is ended with True before
				' reporting; the normal ending below passes False.
				printer.EndDoc(True)
				Throw New Exception("Failed to start graphics page.")
			End If
			' Clears the whole page to white before drawing, so only the text appears on it.
			g.FillRectangle(Brushes.White, 0, 0, pageSize.cx, pageSize.cy)
			Using font As New Font(FontFamily.GenericSerif, Convert.ToSingle(NumericUpDownFontSize.Value), FontStyle.Regular)
				' Text wraps inside the page rectangle; anything past the page height is clipped,
				' as only one page is started.
				g.DrawString(TextBox.Text, font, Brushes.Black, New System.Drawing.RectangleF(0, 0, pageSize.cx, pageSize.cy))
			End Using
			' End page.
			If printer.EndPage() < 0 Then
				printer.EndDoc(True)
				Throw New Exception("Failed to end graphics page.")
			End If
			' End document.
			If printer.EndDoc(False) < 0 Then
				Throw New Exception("Failed to end  graphics document.")
			End If
			If printer.ClosePrinter() < 0 Then
				Throw New Exception("Failed to close printer connection.")
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		Finally
			' g was made from the printer's device context, so it is disposed first, and only if
			' GetDC got far enough to create it.
			If g IsNot Nothing Then g.Dispose()
			printer.Dispose()
		End Try
	End Sub

	Private Sub ButtonPrintBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintBarcode.Click
		Dim printer As PrintDriverNet.Printer
		printer = New PrintDriverNet.Printer()

		Dim bp As PrintDriverNet.Printer.PrintBarcodeParams
		bp = New PrintDriverNet.Printer.PrintBarcodeParams()
		' Casts the combo index directly, e.g. index 4 ("CODE39") becomes enum value 4.
		bp.eType = CType(comboBoxType.SelectedIndex, PrintDriverNet.Printer.EBarcodeType)
		bp.eTextPosition = CType(comboBoxTextPosition.SelectedIndex, PrintDriverNet.Printer.EBarcodeTextPos)
		bp.eTextFont = CType(comboBoxTextSize.SelectedIndex, PrintDriverNet.Printer.EBarcodeTextFont)
		' Indexes 0 to 2 map directly; 3 to 5 are shifted up by one, so "LeftVert" at index 3 is
		' sent as enum value 4 and value 3 is never produced.
		If (comboBoxTextAlign.SelectedIndex < 3) Then
			bp.eTextAlign = CType(comboBoxTextAlign.SelectedIndex, PrintDriverNet.Printer.EBarcodeTextAlign)
		Else
			bp.eTextAlign = CType(comboBoxTextAlign.SelectedIndex + 1, PrintDriverNet.Printer.EBarcodeTextAlign)
		End If

		Dim bytes As Byte()
		' ASCII encoding turns any non-ASCII character into a question mark byte before it reaches
		' the barcode.
		bytes = System.Text.Encoding.ASCII.GetBytes(textBoxBarcodeData.Text)
		Try
			' Parsing happens inside Try before the printer opens, so non-numeric scale or height
			' shows the conversion error without opening a connection.
			bp.nHorzSize = Convert.ToInt32(textBoxScale.Text)
			bp.nHeight = Convert.ToInt32(textBoxHeight.Text)
			If printer.OpenPrinter(False, "") < 0 Then
				Throw New Exception("Failed to open printer connection.")
			End If
			If (printer.PrintBarcode(bp, bytes, bytes.Length) < 0) Then
				Throw New Exception("Failed to print barcode.")
			End If
			If printer.ClosePrinter() < 0 Then
				Throw New Exception("Failed to close printer connection.")
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		Finally
			printer.Dispose()
		End Try
	End Sub

	Private Sub ButtonLoadImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadImage.Click
		If OpenFileDialogImage.ShowDialog() = DialogResult.OK Then
			' The new bitmap is built before the old one is disposed, so if loading fails the
			' previous image stays shown.
			Dim image As New Bitmap(OpenFileDialogImage.FileName)
			' Disposing the replaced image releases its memory instead of waiting for collection.
			If PictureBoxImage.Image IsNot Nothing Then PictureBoxImage.Image.Dispose()
			PictureBoxImage.Image = image
		End If
	End Sub

	Private Sub ButtonPrintImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintImage.Click
		Dim printer As PrintDriverNet.Printer
		printer = New PrintDriverNet.Printer()
		Dim g As Graphics = Nothing
		Try
			' Checked before opening the printer so no connection is made when nothing is loaded.
			If PictureBoxImage.Image Is Nothing Then
				Throw New Exception("No image loaded.")
			End If
			If printer.OpenPrinter(False, "") < 0 Then
				Throw New Exception("Failed to open printer connection.")
			End If
			Dim pageSize As PrintDriverNet.Printer.Size
			' Get printer page size.
			printer.GetGraphicsPageSize(pageSize)
			' Create graphics device context.
			g = Graphics.FromHdc(printer.GetDC())
			' Start document.
			If printer.StartDoc("") < 0 Then
				Throw New Exception("Failed to start graphics document.")
			End If
			Dim currentHeight, height As Integer
			currentHeight = 0
			' Prints the image in horizontal strips, one per page. For an image 2500 pixels tall
			' and a page 1000 high, the strips are 0-999, 1000-1999 and 2000-2499. An image of
			' height 0 starts no page, but the document is still started and ended.
			While currentHeight < PictureBoxImage.Image.Height
				' Start a new page.
				If printer.StartPage() < 0 Then
					printer.EndDoc(True)
					Throw New Exception("Failed to start graphics page.")
				End If
				' The last strip takes only the remaining rows, so the source rectangle never runs
				' past the image bottom.
				If (PictureBoxImage.Image.Height - currentHeight) < pageSize.cy Then
					height = PictureBoxImage.Image.Height - currentHeight
				Else
					height = pageSize.cy
				End If
				Dim destRect, sourceRect As Rectangle
				' Each strip is drawn at the page top with its original pixel size; width is the
				' full image width, not scaled to pageSize.cx.
				destRect = New Rectangle(0, 0, PictureBoxImage.Image.Width, height)
				sourceRect = New Rectangle(0, currentHeight, PictureBoxImage.Image.Width, height)
				g.FillRectangle(Brushes.White, 0, 0, pageSize.cx, pageSize.cy)
				g.DrawImage(PictureBoxImage.Image, destRect, sourceRect, GraphicsUnit.Pixel)
				' Advancing by the strip height is what ends the loop once every row has been
				' printed.
				currentHeight = currentHeight + height
				' End page.
				If printer.EndPage() < 0 Then
					printer.EndDoc(True)
					Throw New Exception("Failed to end graphics page.")
				End If
			End While
			' End document.
			If printer.EndDoc(False) < 0 Then
				Throw New Exception("Failed to end  graphics document.")
			End If
			If printer.ClosePrinter() < 0 Then
				Throw New Exception("Failed to close printer connection.")
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		Finally
			If g IsNot Nothing Then g.Dispose()
			printer.Dispose()
		End Try
	End Sub
End Class
