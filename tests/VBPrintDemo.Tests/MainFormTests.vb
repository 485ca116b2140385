<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MainFormTests
	Implements IDisposable

	Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
	Private ReadOnly form As New VBPrintDemo.MainForm()

	Public Sub New()
		Directory.CreateDirectory(folder)
		Environment.SetEnvironmentVariable("PRINTDRIVERNET_OUTPUT", folder)
		form.Show()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		form.Dispose()
		Directory.Delete(folder, True)
	End Sub

	Private Function Find(Of T As Control)(ByVal name As String) As T
		Return CType(form.Controls.Find(name, True)(0), T)
	End Function

	<Fact>
	Public Sub PrintDirectWritesTheTextAndALineFeed()
		Find(Of Button)("ButtonPrintDirect").PerformClick()
		Assert.Equal("Sample text to print." & vbLf, File.ReadAllText(Path.Combine(folder, "direct.prn")))
	End Sub
End Class
