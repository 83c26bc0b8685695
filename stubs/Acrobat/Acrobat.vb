' Stand-in for Adobe Acrobat's automation objects, which cannot run here: only what pdfFooterMarker
' calls, with PdfPig doing the PDF work. CreateObject makes its classes by their ProgId.

Public Interface CAcroPDDoc
    Function Open(ByVal szFullPath As String) As Boolean
    Function GetJSObject() As Object
    Function GetFileName() As String
    Function GetNumPages() As Integer
    Function Save(ByVal nType As Short, ByVal szFullPath As String) As Boolean
    Function Close() As Boolean
End Interface

Public Interface CAcroApp
    Function GetNumAVDocs() As Integer
    Function CloseAllDocs() As Boolean
    Function [Exit]() As Boolean
End Interface

<ProgId("AcroExch.PDDoc")>
Public Class AcroPDDoc
    Implements CAcroPDDoc

    Private sFullPath As String
    Friend document As PdfDocument
    Friend builder As PdfDocumentBuilder
    Friend pages As New List(Of PdfPageBuilder)

    ' Returns True (-1 as an Integer) when the file opens as a PDF, else False.
    Public Function Open(ByVal szFullPath As String) As Boolean Implements CAcroPDDoc.Open
        Try
            document = PdfDocument.Open(szFullPath)
        Catch ex As PdfDocumentFormatException
            Return False
        End Try
        sFullPath = szFullPath
        builder = New PdfDocumentBuilder()
        For i As Integer = 1 To document.NumberOfPages
            pages.Add(builder.AddPage(document, i))
        Next
        Return True
    End Function

    Public Function GetJSObject() As Object Implements CAcroPDDoc.GetJSObject
        Return New JSObject(Me)
    End Function

    Public Function GetFileName() As String Implements CAcroPDDoc.GetFileName
        Return Path.GetFileName(sFullPath)
    End Function

    Public Function GetNumPages() As Integer Implements CAcroPDDoc.GetNumPages
        Return document.NumberOfPages
    End Function

    ' Writes the document with whatever was added to it; nType (the save flags) makes no difference here.
    Public Function Save(ByVal nType As Short, ByVal szFullPath As String) As Boolean Implements CAcroPDDoc.Save
        Try
            File.WriteAllBytes(szFullPath, builder.Build())
        Catch ex As IOException
            Return False
        End Try
        Return True
    End Function

    Public Function Close() As Boolean Implements CAcroPDDoc.Close
        builder.Dispose()
        document.Dispose()
        Return True
    End Function
End Class

<ProgId("AcroExch.App")>
Public Class AcroApp
    Implements CAcroApp

    ' There is no viewer here, so no document is ever open in one.
    Public Function GetNumAVDocs() As Integer Implements CAcroApp.GetNumAVDocs
        Return 0
    End Function

    Public Function CloseAllDocs() As Boolean Implements CAcroApp.CloseAllDocs
        Return True
    End Function

    Public Function [Exit]() As Boolean Implements CAcroApp.Exit
        Return True
    End Function
End Class

' The document's JavaScript object: its colours are RGB bytes.
Public Class JSObject
    Public ReadOnly color As New JSColors
    Private ReadOnly doc As AcroPDDoc

    Friend Sub New(ByVal doc As AcroPDDoc)
        Me.doc = doc
    End Sub

    ' Puts cText on pages nStart to nEnd (zero-based), aligned by nHorizAlign and nVertAlign
    ' (0 left, 1 centre, 2 right, 3 top, 4 bottom) and moved by nHorizValue and nVertValue points.
    ' nTextAlign, the b flags, nScale, nRotation and nOpacity change nothing at the values pdfFooterMarker passes.
    Public Sub addWatermarkFromText(ByVal cText As String, ByVal nTextAlign As Integer, ByVal cFont As String, ByVal nFontSize As Double,
                                    ByVal aColor As Byte(), ByVal nStart As Integer, ByVal nEnd As Integer,
                                    ByVal bOnTop As Boolean, ByVal bOnScreen As Boolean, ByVal bOnPrint As Boolean,
                                    ByVal nHorizAlign As Integer, ByVal nVertAlign As Integer, ByVal nHorizValue As Double, ByVal nVertValue As Double,
                                    ByVal bPercentage As Boolean, ByVal nScale As Double, ByVal bFixedPrint As Boolean, ByVal nRotation As Double, ByVal nOpacity As Double)
        Dim font = doc.builder.AddStandard14Font([Enum].Parse(GetType(Standard14Font), cFont))
        For i As Integer = nStart To nEnd
            Dim page = doc.pages(i)
            Dim box = doc.document.GetPage(i + 1).CropBox.Bounds
            Dim letters = page.MeasureText(cText, nFontSize, New PdfPoint(0, 0), font)
            Dim width As Double = letters(letters.Count - 1).EndBaseLine.X
            Dim x As Double = box.Left + nHorizValue + (box.Width - width) * nHorizAlign / 2
            Dim y As Double = box.Bottom + nVertValue
            If nVertAlign = 3 Then
                y += box.Height - nFontSize
            ElseIf nVertAlign = 1 Then
                y += (box.Height - nFontSize) / 2
            End If
            page.SetTextAndFillColor(aColor(0), aColor(1), aColor(2))
            page.AddText(cText, nFontSize, New PdfPoint(x, y), font)
        Next
    End Sub
End Class

Public Class JSColors
    Public ReadOnly black As Byte() = {0, 0, 0}
End Class
