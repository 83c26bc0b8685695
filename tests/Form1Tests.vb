' Drives Form1 as the program shows it: sets its controls, clicks Go, closes the message box that
' follows, and reads the PDFs it writes with PdfPig.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own randomly named temporary folder, so the source.pdf and output paths
    ''' of one test never meet another test's files.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly form As New Form1

    Public Sub New()
        Directory.CreateDirectory(folder)
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        ' The recursive delete also removes the output folder that Go may have written beside
        ' source.pdf.
        Directory.Delete(folder, True)
    End Sub

    ' Returns how many message boxes Go showed.
    Private Function ClickGo(ByVal sFilename As String) As Integer
        Dim shown As Integer = 0
        ' PerformClick does not return while Go's box is open, so this timer keeps ticking and
        ' closes every open form other than the one under test, counting each close.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f IsNot form Then
                                           f.Close()
                                           shown += 1
                                       End If
                                   Next
                               End Sub
        form.tFileName.Text = sFilename
        timer.Start()
        form.btnGo.PerformClick()
        ' Disposing the timer stops it, so it cannot close forms in later steps.
        timer.Dispose()
        Return shown
    End Function

    ''' <summary>
    ''' The pages are A4 and each carries "Page n" at (72, 700). The file is always named
    ''' source.pdf, which is the name Footers looks for in the output folder.
    ''' </summary>
    Private Function MakePdf(ByVal pageCount As Integer) As String
        Dim sFilename As String = Path.Combine(folder, "source.pdf")
        Using builder As New PdfDocumentBuilder()
            Dim font = builder.AddStandard14Font(Standard14Font.Helvetica)
            For i As Integer = 1 To pageCount
                builder.AddPage(PageSize.A4).AddText("Page " & i, 12, New PdfPoint(72, 700), font)
            Next
            File.WriteAllBytes(sFilename, builder.Build())
        End Using
        Return sFilename
    End Function

    ' The letters of each output page whose baseline stands at the given height.
    Private Function Footers(ByVal height As Double) As List(Of List(Of Letter))
        Using document = PdfDocument.Open(Path.Combine(folder, "output", "source.pdf"))
            ' Letters are matched to within 0.01 points of the wanted baseline. Each page gives
            ' its own list, which is empty when nothing sits at that height.
            Return document.GetPages().Select(Function(p) p.Letters.Where(Function(l) Math.Abs(l.StartBaseLine.Y - height) < 0.01).ToList()).ToList()
        End Using
    End Function

    <Fact>
    Public Sub GoIsEnabledOnlyWhileTheBoxHoldsText()
        form.tFileName.Text = "a.pdf"
        Assert.True(form.btnGo.Enabled)
        ' Whitespace alone counts as no text.
        form.tFileName.Text = "   "
        Assert.False(form.btnGo.Enabled)
    End Sub

    <Fact>
    Public Sub StampsTheFullPathCentredOnEveryPage()
        Dim sFilename As String = MakePdf(3)
        Dim source As Byte() = File.ReadAllBytes(sFilename)
        form.nFontSize.Value = 12
        ' With these values the footer's baseline should sit at y = 30.
        form.nPointsAboveBottom.Value = 30

        Assert.Equal(1, ClickGo(sFilename))

        Dim pages = Footers(30)
        Assert.Equal(3, pages.Count)
        For Each letters In pages
            Assert.Equal(sFilename, String.Concat(letters.Select(Function(l) l.Value)))
            Assert.All(letters, Sub(l) Assert.Equal(12, l.PointSize, 2))
            ' Centred means the text's midpoint is half the A4 width: 595 / 2 = 297.5, checked to
            ' 0 decimal places.
            Dim middle As Double = (letters.First().StartBaseLine.X + letters.Last().EndBaseLine.X) / 2
            Assert.Equal(595 / 2, middle, 0)
        Next
        ' The source file must be byte for byte unchanged, because Go writes a copy and leaves the
        ' input as it was.
        Assert.Equal(source, File.ReadAllBytes(sFilename))
    End Sub

    <Fact>
    Public Sub StampsTheFileNameAloneWhenFullPathIsCleared()
        Dim sFilename As String = MakePdf(1)
        form.chkUseFullPath.Checked = False

        ClickGo(sFilename)

        ' The offset is left at the form's current value, so the footer is looked for at baseline
        ' 18. Single also requires exactly one output page.
        Assert.Equal("source.pdf", String.Concat(Footers(18).Single().Select(Function(l) l.Value)))
    End Sub

    <Fact>
    Public Sub MissingFileWritesNothing()
        Assert.Equal(1, ClickGo(Path.Combine(folder, "missing.pdf")))
        ' A missing input still shows one box, but no output folder is created.
        Assert.False(Directory.Exists(Path.Combine(folder, "output")))
    End Sub
End Class
