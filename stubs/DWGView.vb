''' <summary>
''' Stand-in for the paid drawing-viewer control that vbForm hosts as DwgView1. The real control
''' wraps a PDF reader and a drawing-to-PDF converter, both renderers, and neither is rebuilt here.
''' This one writes a one-page PDF that names the drawing, opens PDFs from disk, an address or a
''' stream, keeps the page, the zoom and the feature switches, and shows them as its text.
''' </summary>
Public Class DWGView
    Inherits UserControl

    Public Property Path As String
    Public Property TempPath As String
    Public Property Password As String
    Public Property DisplayMessage As Boolean
    Public ReadOnly Property ZoomPct As Short = 100
    Public ReadOnly Property Page As Integer

    ''' <summary>The open document's bytes; Nothing when none is open.</summary>
    Private pdf As Byte()
    Private pageCount As Integer
    ''' <summary>The features switched off, in the order they were switched.</summary>
    Private ReadOnly switchedOff As New List(Of String)

    Public Property DisableTextCopy As Boolean
        Get
            Return switchedOff.Contains("text copying")
        End Get
        Set(value As Boolean)
            Switch("text copying", value)
        End Set
    End Property

    ''' <summary>
    ''' Writes a one-page PDF of width x height millimetres whose text names the drawing and the
    ''' version code in its first six bytes. The PostScript folder and the two options go unused.
    ''' </summary>
    Public Function CreatePDFfromDWG(pdfFile As String, drawingFile As String, psFolder As String, flag As Boolean, percent As Integer, width As Integer, height As Integer, ByRef errorText As String) As Boolean
        If Not IO.File.Exists(drawingFile) Then
            errorText = "Drawing file not found: " & drawingFile
            Return False
        End If
        Try
            Dim version As Byte()
            Using reader As New IO.BinaryReader(IO.File.OpenRead(drawingFile))
                version = reader.ReadBytes(6)
            End Using
            Dim line = (drawingFile & " " & System.Text.Encoding.ASCII.GetString(version)).Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
            Dim pageWidth = CInt(width * 72 / 25.4), pageHeight = CInt(height * 72 / 25.4)
            Dim content = "BT /F1 24 Tf 36 " & (pageHeight - 60) & " Td (" & line & ") Tj ET"
            Dim objects = {"<< /Type /Catalog /Pages 2 0 R >>",
                           "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                           "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & pageWidth & " " & pageHeight & "] /Contents 4 0 R /Resources << /Font << /F1 5 0 R >> >> >>",
                           "<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf & content & vbLf & "endstream",
                           "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"}
            Dim document As New System.Text.StringBuilder("%PDF-1.4" & vbLf)
            Dim offsets As New List(Of Integer)
            For i = 0 To objects.Length - 1
                offsets.Add(document.Length)
                document.Append(i + 1 & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref = document.Length
            document.Append("xref" & vbLf & "0 " & objects.Length + 1 & vbLf & "0000000000 65535 f " & vbLf)
            For Each offset In offsets
                document.Append(offset.ToString("D10") & " 00000 n " & vbLf)
            Next
            document.Append("trailer << /Size " & objects.Length + 1 & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(pdfFile))
            IO.File.WriteAllText(pdfFile, document.ToString(), System.Text.Encoding.ASCII)
            Return True
        Catch ex As Exception
            errorText = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Opens the file in Path.</summary>
    Public Function OpenPDF() As Boolean
        Return Open(Path)
    End Function

    ''' <summary>
    ''' Opens a PDF from disk, or from an http, https or ftp address after downloading it into
    ''' TempPath. The four options go unused.
    ''' </summary>
    Public Function OpenPDF(file As String, option1 As Object, option2 As Object, option3 As Object, option4 As Object) As Boolean
        If file IsNot Nothing AndAlso System.Text.RegularExpressions.Regex.IsMatch(file, "^(https?|ftp)://", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            Try
                Dim download = TempPath & IO.Path.GetFileName(New Uri(file).LocalPath)
                Using client As New Net.WebClient
                    client.DownloadFile(file, download)
                End Using
                file = download
            Catch
                Return False
            End Try
        End If
        Return Open(file)
    End Function

    ''' <summary>Copies the stream into a file in TempPath, closes it and opens that file.</summary>
    Public Function OpenPDF(stream As IO.Stream) As Boolean
        Try
            Dim file = TempPath & "stream.pdf"
            Using source = stream, copy = IO.File.Create(file)
                source.CopyTo(copy)
            End Using
            Return Open(file)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>Reads the whole file, so none stays open, and counts its /Type /Page dictionaries.</summary>
    Private Function Open(file As String) As Boolean
        Try
            Dim data = IO.File.ReadAllBytes(file)
            Dim body = System.Text.Encoding.ASCII.GetString(data)
            If Not body.StartsWith("%PDF") Then Return False
            pdf = data
            pageCount = System.Text.RegularExpressions.Regex.Matches(body, "/Type\s*/Page(?!s)\b").Count
            Path = file
            GoHome()
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Sub UnloadPDF()
        pdf = Nothing
        pageCount = 0
        ShowState()
    End Sub

    Public Sub FirstPage()
        SetPageNo(1)
    End Sub

    Public Sub PreviousPage()
        SetPageNo(Page - 1)
    End Sub

    Public Sub NextPage()
        SetPageNo(Page + 1)
    End Sub

    Public Sub LastPage()
        SetPageNo(pageCount)
    End Sub

    ''' <summary>A page outside 1 to the page count leaves the page as it is.</summary>
    Public Sub SetPageNo(pageNo As Integer)
        If pageNo >= 1 AndAlso pageNo <= pageCount Then _Page = pageNo
        ShowState()
    End Sub

    Public Sub SetZoomPct(zoom As Short)
        _ZoomPct = zoom
        ShowState()
    End Sub

    ''' <summary>Back to the view a document opens with.</summary>
    Public Sub GoHome()
        _Page = 1
        _ZoomPct = 100
        ShowState()
    End Sub

    ''' <summary>Windows Forms' print dialog for the open document; no printing goes beyond it.</summary>
    Public Sub PrintPDFWithDialog()
        If pdf Is Nothing OrElse switchedOff.Contains("print dialog") Then Return
        Using dialog As New PrintDialog With {.Document = New Drawing.Printing.PrintDocument With {.DocumentName = Path}}
            dialog.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>Copies the open PDF to the file chosen in a save dialog.</summary>
    Public Sub SaveAsDialog()
        If pdf Is Nothing OrElse switchedOff.Contains("save-as dialog") Then Return
        Using dialog As New SaveFileDialog With {.DefaultExt = "pdf", .Filter = "PDF files (*.pdf)|*.pdf"}
            If dialog.ShowDialog(Me) = DialogResult.OK Then IO.File.WriteAllBytes(dialog.FileName, pdf)
        End Using
    End Sub

    Public Sub DisablePrintDialog()
        Switch("print dialog", True)
    End Sub

    Public Sub EnablePrintDialog()
        Switch("print dialog", False)
    End Sub

    Public Sub DisableSaveDialog()
        Switch("save dialog", True)
    End Sub

    Public Sub EnableSaveDialog()
        Switch("save dialog", False)
    End Sub

    Public Sub DisableSaveAsDialog()
        Switch("save-as dialog", True)
    End Sub

    Public Sub EnableSaveAsDialog()
        Switch("save-as dialog", False)
    End Sub

    Public Sub DisablePreferencesDialog()
        Switch("preferences dialog", True)
    End Sub

    Public Sub EnablePreferencesDialog()
        Switch("preferences dialog", False)
    End Sub

    Public Sub DisableDocumentPropertiesDialog()
        Switch("document properties dialog", True)
    End Sub

    Public Sub EnableDocumentPropertiesDialog()
        Switch("document properties dialog", False)
    End Sub

    Public Sub DisablePopupMenus()
        Switch("popup menus", True)
    End Sub

    Public Sub EnablePopupMenus()
        Switch("popup menus", False)
    End Sub

    Public Sub DisableToolbar()
        Switch("toolbar", True)
    End Sub

    Public Sub EnableToolbar()
        Switch("toolbar", False)
    End Sub

    ''' <summary>Closes the toolbar; nothing the form calls opens it again.</summary>
    Public Sub CloseToolbar()
        Switch("toolbar closed", True)
    End Sub

    Private Sub Switch(feature As String, off As Boolean)
        switchedOff.Remove(feature)
        If off Then switchedOff.Add(feature)
        ShowState()
    End Sub

    ''' <summary>Puts the open file, page, zoom and switched-off features into Text and repaints.</summary>
    Private Sub ShowState()
        Dim state = If(pdf Is Nothing, "No document open", Path & vbLf & "page " & Page & " of " & pageCount & ", zoom " & ZoomPct & "%")
        If switchedOff.Count > 0 Then state &= vbLf & "Switched off: " & String.Join(", ", switchedOff)
        Text = state
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.DrawString(Text, Font, Drawing.Brushes.Black, 8, 8)
    End Sub
End Class
