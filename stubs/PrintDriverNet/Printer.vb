' Stand-in for the receipt printer's driver library. The printer is a folder: the port names it,
' and an empty port means the folder in PRINTDRIVERNET_OUTPUT. Direct data is appended to
' direct.prn, tagged text to tagged.prn, each barcode as a line to barcode.txt, and each graphics
' page is saved as pageN.png.
Public Class Printer
	Implements IDisposable

	Public Structure Size
		Public cx As Integer
		Public cy As Integer
	End Structure

	Public Enum EBarcodeType
		UPCA
		UPCE
		EAN13
		EAN8
		CODE39
		ITF
		CODABAR
		CODE93
		CODE128
		PDF417
		CODE128AUTO
		EAN128AUTO
	End Enum

	Public Enum EBarcodeTextPos
		NoPrint
		Above
		Below
		AboveAndBelow
	End Enum

	Public Enum EBarcodeTextFont
		FONTA
		FONTB
	End Enum

	Public Enum EBarcodeTextAlign
		Left = 0
		Center = 1
		Right = 2
		LeftVert = 4
		CenterVert = 5
		RightVert = 6
	End Enum

	Public Class PrintBarcodeParams
		Public eType As EBarcodeType
		Public nHorzSize As Integer
		Public nHeight As Integer
		Public eTextPosition As EBarcodeTextPos
		Public eTextFont As EBarcodeTextFont
		Public eTextAlign As EBarcodeTextAlign
	End Class

	Private Const PageWidth As Integer = 384
	Private Const PageHeight As Integer = 400

	Private folder As String
	Private page As Bitmap
	Private pageGraphics As Graphics
	Private hdc As IntPtr

	Public Function OpenPrinter(ByVal mode As Boolean, ByVal port As String) As Integer
		folder = port
		If folder = "" Then
			folder = Environment.GetEnvironmentVariable("PRINTDRIVERNET_OUTPUT")
		End If
		If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then
			Return -1
		End If
		Return 0
	End Function

	Public Function ClosePrinter() As Integer
		Return 0
	End Function

	Public Function WritePrinterDirect(ByVal data As Byte(), ByVal count As Integer) As Integer
		Return Append("direct.prn", data, count)
	End Function

	Public Function PrintTaggedText(ByVal data As Byte(), ByVal count As Integer) As Integer
		Return Append("tagged.prn", data, count)
	End Function

	Public Function PrintBarcode(ByVal params As PrintBarcodeParams, ByVal data As Byte(), ByVal count As Integer) As Integer
		If count = 0 Then
			Return -1
		End If
		File.AppendAllText(Path.Combine(folder, "barcode.txt"), String.Format("{0} scale={1} height={2} text={3} align={4} font={5} data={6}",
			params.eType, params.nHorzSize, params.nHeight, params.eTextPosition, params.eTextAlign, params.eTextFont,
			System.Text.Encoding.ASCII.GetString(data, 0, count)) & vbLf)
		Return 0
	End Function

	Public Function GetGraphicsPageSize(ByRef size As Size) As Integer
		size.cx = PageWidth
		size.cy = PageHeight
		Return 0
	End Function

	Public Function GetDC() As IntPtr
		If page Is Nothing Then
			page = New Bitmap(PageWidth, PageHeight)
			pageGraphics = Graphics.FromImage(page)
			hdc = pageGraphics.GetHdc()
		End If
		Return hdc
	End Function

	Public Function StartDoc(ByVal name As String) As Integer
		Return 0
	End Function

	Public Function StartPage() As Integer
		Return 0
	End Function

	Public Function EndPage() As Integer
		page.Save(Path.Combine(folder, "page" & (Directory.GetFiles(folder, "page*.png").Length + 1) & ".png"), Imaging.ImageFormat.Png)
		Return 0
	End Function

	Public Function EndDoc(ByVal abort As Boolean) As Integer
		Return 0
	End Function

	Public Sub Dispose() Implements IDisposable.Dispose
		If pageGraphics IsNot Nothing Then
			pageGraphics.ReleaseHdc(hdc)
			pageGraphics.Dispose()
			page.Dispose()
		End If
	End Sub

	Private Function Append(ByVal name As String, ByVal data As Byte(), ByVal count As Integer) As Integer
		Using stream As New FileStream(Path.Combine(folder, name), FileMode.Append)
			stream.Write(data, 0, count)
		End Using
		Return 0
	End Function
End Class
