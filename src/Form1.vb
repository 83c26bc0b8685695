' Lets the user pick a PDF and stamps its file name on every page as a text watermark, saving the
' result into an "output" folder beside the source. Choosing a file fills the text box, and
' non-blank text there enables the Go button. Go confirms the file exists, then drives Acrobat
' through its COM document object and that document's JavaScript object. If Acrobat cannot create
' or open the document, the whole application ends.
Imports System.IO

Public Class Form1

    Private Sub btnOpenPDFFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenPDFFile.Click

        Dim dlgOpen As OpenFileDialog
        dlgOpen = New OpenFileDialog
        With dlgOpen
            .CheckFileExists = True
            .Filter = "PDF Files (*.pdf)|*.pdf"
            ' The dialog starts in the executable's folder and allows one existing .pdf.
            .InitialDirectory = Application.StartupPath
            .Multiselect = False

        End With
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            tFileName.Text = dlgOpen.FileName
        End If


    End Sub

    Private Sub AddWaterMark(ByVal sFilename As String)
        Dim acroApp As Acrobat.CAcroApp
        Dim pdDoc As Acrobat.CAcroPDDoc
        pdDoc = CreateObject("AcroExch.PDDoc")
        If pdDoc Is Nothing Then
            MessageBox.Show("Failed to create Acrobat PDDoc object.")
            End
        End If
        Dim bok As Integer
        bok = pdDoc.Open(sFilename)
        ' Open must return -1 to count as success; any other value stops the program.
        If bok <> -1 Then
            MessageBox.Show("Failed to open PDF document " & sFilename)
            End
        End If

        Dim pdJS As Object
        pdJS = pdDoc.GetJSObject
        Dim oBlack As Object
        oBlack = pdJS.color.black

        Dim sFilenameReport As String = Nothing
        ' The checkbox chooses the full path or only the document's own file name as the watermark
        ' text.
        If chkUseFullPath.Checked Then
            sFilenameReport = sFilename
        Else
            sFilenameReport = pdDoc.GetFileName()
        End If

        Dim fi As FileInfo
        fi = New FileInfo(sFilename)


        If Not Directory.Exists(Path.Combine(fi.DirectoryName, "output")) Then
            Directory.CreateDirectory(Path.Combine(fi.DirectoryName, "output"))
        End If

        ' The page range is 0 to page count minus 1, so a 3-page file is stamped on pages 0 to 2.
        pdJS.addWatermarkFromText(sFilenameReport, 1, "Helvetica", CType(nFontSize.Value, Integer), oBlack, 0, pdDoc.GetNumPages - 1, True, True, True, 1, 4, 0, CType(nPointsAboveBottom.Value, Integer), False, 1.0, False, 0, 1.0)

        ' For example, C:\docs\a.pdf is saved as C:\docs\output\a.pdf.
        Dim sOutputFile As String = Path.Combine(fi.DirectoryName, "output", fi.Name)
        ' The Save result replaces bok and is reported only after cleanup.
        bok = pdDoc.Save(33, sOutputFile)

        pdDoc.Close()
        pdDoc = Nothing

        pdJS = Nothing

        acroApp = CreateObject("AcroExch.App")
        ' Acrobat is told to exit only when it has no documents open in its viewer.
        If acroApp.GetNumAVDocs = 0 Then
            acroApp.CloseAllDocs()
            acroApp.Exit()
        End If

        If bok = -1 Then
            MessageBox.Show("PDF was saved to " & sOutputFile)
        Else
            MessageBox.Show("Operation failed.")
        End If

    End Sub

    Private Sub tFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFileName.TextChanged

        ' Text of only spaces keeps Go disabled.
        If tFileName.Text.Trim.Length > 0 Then
            btnGo.Enabled = True
        Else
            btnGo.Enabled = False
        End If

    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click

        ' The box can be typed into, so the path is checked again here.
        If File.Exists(tFileName.Text) Then
            AddWaterMark(tFileName.Text)
        Else
            MessageBox.Show("Cannot find '" & tFileName.Text & "'")
        End If

    End Sub

End Class
