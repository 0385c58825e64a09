''' <summary>
''' Each job of the form, through its own buttons and check boxes, with the boxes it opens
''' answered by Boxes.During. The form runs from the tests' folder, beside the sample files.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' The form runs from this folder, so test.dwg, dwgvnet.pdf and the TEMP folder the tests check
    ''' all sit beside the test binaries.
    ''' </summary>
    Private ReadOnly folder As String = Application.StartupPath
    Private form As Demo_VB.vbForm

    ''' <summary>Starts the form as the program does: showing it runs Form1_Load.</summary>
    Private Function Start(ParamArray answers As String()) As List(Of String)
        ' Each test builds its own form; Dispose closes it again afterwards.
        form = New Demo_VB.vbForm
        ' Show runs the form's load handler, so any box raised while the form starts up is
        ' answered here, in order.
        Return Boxes.During(Sub() form.Show(), answers)
    End Function

    Private Function Press(button As Button, ParamArray answers As String()) As List(Of String)
        Return Boxes.During(Sub() button.PerformClick(), answers)
    End Function

    Private Function Check(box As CheckBox, value As Boolean, ParamArray answers As String()) As List(Of String)
        Return Boxes.During(Sub() box.Checked = value, answers)
    End Function

    ''' <summary>Opens the three-page dwgvnet.pdf through Open Stream.</summary>
    Private Sub OpenSample()
        Start()
        ' Button12 opens the sample through a stream, which the viewer copies to stream.pdf in its
        ' temp folder; no box is expected.
        Assert.Empty(Press(form.Button12))
    End Sub

    Private Function Hidden(name As String) As IDisposable
        ' The file stays moved aside until the returned object is disposed, so wrap its use in
        ' Using.
        Return New Renamed(IO.Path.Combine(folder, name))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only a form that is still open is closed, since a test such as Button7's has already
        ' disposed it.
        If form IsNot Nothing AndAlso Not form.IsDisposed Then form.Close()
    End Sub

    <Fact>
    Public Sub StartTurnsTestDwgIntoAPdfAndOpensIt()
        Assert.Empty(Start())
        Dim pdf = IO.Path.Combine(folder, "TEMP", "test.pdf")
        ' CreatePDFfromDWG writes test.pdf under TEMP, and Open then sets the viewer's Path to
        ' that file.
        Assert.Equal(pdf, form.DwgView1.Path.Replace("\", "/"))
        Assert.EndsWith(form.DwgView1.Path, form.Text)
        Dim text = IO.File.ReadAllText(pdf)
        Assert.StartsWith("%PDF", text)
        ' The PDF's text line is the drawing path plus the first six bytes of the drawing, so
        ' test.dwg must begin with AC1018.
        Assert.Contains("test.dwg AC1018", text)
        ' Page points are millimetres times 72/25.4, rounded by CInt: 610 mm gives 1729.1, so
        ' 1729, and 914 mm gives 2590.9, so 2591; no other whole millimetre count yields either
        ' number.
        Assert.Contains("/MediaBox [0 0 1729 2591]", text)
    End Sub

    <Fact>
    Public Sub StartWithoutTestDwgSaysSo()
        Using Hidden("test.dwg")
            ' The one error box is answered with an empty string, which presses its accept button.
            Dim seen = Start("")
            Assert.Equal("PDF Create Error: Unable to create a PDF file from a DWG file." & vbCrLf & "Drawing file not found: " & folder & "\test.dwg", Assert.Single(seen))
        End Using
        ' With no document opened, the form keeps its default title.
        Assert.Equal("Form1", form.Text)
    End Sub

    <Fact>
    Public Sub Button1YesConvertsTheChosenDrawingAndOpensIt()
        Start()
        Dim drawing = IO.Path.Combine(IO.Path.GetTempPath(), "plan.dwg")
        IO.File.WriteAllText(drawing, "AC1027 placeholder")
        ' The first answer presses the accept button of the opening question, and the second types
        ' the drawing path into the file box, so two boxes are seen.
        Assert.Equal(2, Press(form.Button1, "", drawing).Count)
        Assert.Equal("PDF created.", form.Controls("Label2").Text)
        Assert.EndsWith("TEMP\plan.pdf", form.DwgView1.Path)
        Assert.EndsWith(form.DwgView1.Path, form.Text)
        Assert.Contains(drawing & " AC1027", IO.File.ReadAllText(form.DwgView1.Path))

        ' A PDF that can't be written where the conversion puts it.
        IO.File.Delete(form.DwgView1.Path)
        ' A folder in the PDF's place makes the write fail, so the conversion returns False and a
        ' third box reports the error.
        IO.Directory.CreateDirectory(form.DwgView1.Path)
        Try
            ' The third answer closes that error box.
            Dim seen = Press(form.Button1, "", drawing, "")
            Assert.StartsWith("DemoVB: Unable to create PDF file.", seen(2))
        Finally
            ' The folder is removed so it cannot block later conversions to the same name.
            IO.Directory.Delete(form.DwgView1.Path)
        End Try

        ' Any other extension, in any case, still gives a .pdf name.
        Dim other = IO.Path.Combine(IO.Path.GetTempPath(), "SITE.DXF")
        IO.File.WriteAllText(other, "AC1024 placeholder")
        Assert.Equal(2, Press(form.Button1, "", other).Count)
        Assert.EndsWith("TEMP\SITE.pdf", form.DwgView1.Path)
    End Sub

    <Fact>
    Public Sub Button1NoOpensAPdfByAddress()
        Start()
        Dim port = New Random().Next(20000, 60000)
        Dim address = "http://127.0.0.1:" & port & "/dwgvnet.pdf"
        Using listener As New Net.HttpListener
            listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            listener.Start()
            ' The server answers exactly one request; GetContext blocks until the viewer downloads
            ' the file.
            Dim server = Task.Run(Sub()
                                      Dim context = listener.GetContext()
                                      Dim data = IO.File.ReadAllBytes(IO.Path.Combine(folder, "dwgvnet.pdf"))
                                      context.Response.OutputStream.Write(data, 0, data.Length)
                                      context.Response.Close()
                                  End Sub)
            ' Nothing presses the cancel button on the question, which leads to the address box;
            ' the download goes into TempPath under the name taken from the URI path.
            Assert.Equal(2, Press(form.Button1, Nothing, address).Count)
            ' Waiting lets any error in the server task surface before the listener is disposed.
            server.Wait()
        End Using
        Assert.EndsWith("TEMP\dwgvnet.pdf", form.DwgView1.Path)
        Assert.EndsWith(form.DwgView1.Path, form.Text)
        form.Button11.PerformClick()
        ' The sample has three page dictionaries, so the last page is 3.
        Assert.Equal(3, form.DwgView1.Page)

        Dim title = form.Text
        Assert.Equal(2, Press(form.Button1, Nothing, "").Count)
        ' With the listener gone the download fails, OpenPDF returns False, and a third box
        ' reports it.
        Assert.Equal("DemoVB: Unable to open file.", Press(form.Button1, Nothing, address, "")(2))
        Assert.Equal(title, form.Text)
    End Sub

    <Fact>
    Public Sub Button2ShowsThePrintDialogUnlessSwitchedOff()
        Start()
        ' The cast is needed because a bare Nothing would be passed as a null ParamArray rather
        ' than as one null answer; that Nothing cancels the print dialog.
        Assert.Equal("Print: ", Assert.Single(Press(form.Button2, CType(Nothing, String))))
        Assert.Single(Check(form.CheckBox2, True, ""))
        ' While the print dialog is switched off, PrintPDFWithDialog returns before any dialog
        ' opens.
        Assert.Empty(Press(form.Button2))
        Assert.Empty(Check(form.CheckBox2, False))
        Assert.Single(Press(form.Button2, CType(Nothing, String)))
    End Sub

    <Fact>
    Public Sub Button3GoesBackHome()
        OpenSample()
        form.Button10.PerformClick()
        Press(form.Button5, "300")
        form.Button3.PerformClick()
        Assert.Equal(1, form.DwgView1.Page)
        ' GoHome resets both the page and the zoom.
        Assert.Equal(100S, form.DwgView1.ZoomPct)
    End Sub

    <Fact>
    Public Sub Button4SavesThePdfAsTheChosenFileUnlessSwitchedOff()
        Start()
        Dim saved = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".pdf")
        ' The path is typed into the save dialog's file name box, and the open PDF's bytes are
        ' written to it.
        Assert.Single(Press(form.Button4, saved))
        Assert.Equal(IO.File.ReadAllBytes(form.DwgView1.Path), IO.File.ReadAllBytes(saved))
        IO.File.Delete(saved)
        Assert.Single(Check(form.CheckBox4, True, ""))
        Assert.Empty(Press(form.Button4))
    End Sub

    <Fact>
    Public Sub Button5ZoomsToTheNumberEntered()
        Start()
        Press(form.Button5, "250")
        Assert.Equal(250S, form.DwgView1.ZoomPct)
        Press(form.Button5, "")
        Press(form.Button5, "big")
        Press(form.Button5, "99999")
        ' An empty string, a word, or 99999 (beyond a Short's 32767, the type SetZoomPct takes)
        ' each leaves the zoom unchanged.
        Assert.Equal(250S, form.DwgView1.ZoomPct)
    End Sub

    <Fact>
    Public Sub Button6GoesToThePageEntered()
        OpenSample()
        Press(form.Button6, "3")
        Assert.Equal(3, form.DwgView1.Page)
        Press(form.Button6, "")
        Press(form.Button6, "two")
        ' SetPageNo ignores page 4 because the page count is 3.
        Press(form.Button6, "4")
        Assert.Equal(3, form.DwgView1.Page)
    End Sub

    <Fact>
    Public Sub Buttons8To11MoveBetweenPages()
        OpenSample()
        form.Button10.PerformClick()
        Assert.Equal(2, form.DwgView1.Page)
        form.Button11.PerformClick()
        ' At the last page, moving next asks for page 4, which is ignored.
        form.Button10.PerformClick()
        Assert.Equal(3, form.DwgView1.Page)
        form.Button9.PerformClick()
        Assert.Equal(2, form.DwgView1.Page)
        form.Button8.PerformClick()
        ' From page 1, moving back asks for page 0, which is ignored.
        form.Button9.PerformClick()
        Assert.Equal(1, form.DwgView1.Page)
    End Sub

    <Fact>
    Public Sub Button12OpensDwgvnetPdfThroughAStream()
        OpenSample()
        Assert.Equal(form.DwgView1.Path, form.Text)
        Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(folder, "dwgvnet.pdf")), IO.File.ReadAllBytes(form.DwgView1.Path))
        Using Hidden("dwgvnet.pdf")
            Assert.Equal("DemoVB: Can't open file.", Assert.Single(Press(form.Button12, "")))
        End Using
    End Sub

    <Fact>
    Public Sub CheckBoxesSwitchFeaturesOffAndClearAllOn()
        Start()
        Dim titles = {"Disable Save As Dialog", "Disable Page Preferences Dialog", "Disable Document Properties Dialog", "Disable Popup Menus", "Disable Text Copying", "Disable Toolbar"}
        Dim checkBoxes = {form.CheckBox4, form.CheckBox5, form.CheckBox6, form.CheckBox7, form.CheckBox8, form.CheckBox9}
        For i = 0 To checkBoxes.Length - 1
            Assert.StartsWith(titles(i) & ": ", Assert.Single(Check(checkBoxes(i), True, "")))
        Next
        Assert.Empty(Check(form.CheckBox3, True))
        Assert.True(form.DwgView1.DisableTextCopy)
        ' Switch removes a feature before adding it again, so the list keeps switching order;
        ' CheckBox3 raises no box and adds "save dialog" last.
        Assert.EndsWith("Switched off: save-as dialog, preferences dialog, document properties dialog, popup menus, text copying, toolbar, save dialog", form.DwgView1.Text)

        Assert.Empty(Press(form.Button19))
        Assert.DoesNotContain(form.GroupBox1.Controls.OfType(Of CheckBox)(), Function(box) box.Checked)
        Assert.False(form.DwgView1.DisableTextCopy)
        Assert.DoesNotContain("Switched off", form.DwgView1.Text)
    End Sub

    <Fact>
    Public Sub CheckBox10ClosesTheToolbarEitherWay()
        Start()
        form.CheckBox10.Checked = True
        form.CheckBox10.Checked = False
        ' CheckBox10 closes the toolbar whether it is checked or unchecked, and that feature then
        ' stays listed.
        Assert.EndsWith("Switched off: toolbar closed", form.DwgView1.Text)
    End Sub

    <Fact>
    Public Sub Button7UnloadsAndEmptiesTemp()
        Start()
        form.Button12.PerformClick()
        form.Button7.PerformClick()
        Application.DoEvents() ' takes the quit message that Application.Exit leaves for this thread
        Assert.True(form.IsDisposed)
        ' Button7 unloads the PDF and empties TEMP, including the stream.pdf that Button12 left
        ' there.
        Assert.Empty(IO.Directory.GetFiles(IO.Path.Combine(folder, "TEMP")))
        Assert.Equal("No document open", form.DwgView1.Text)
    End Sub
End Class

''' <summary>Moves a file aside for a test and back afterwards.</summary>
Friend Class Renamed
    Implements IDisposable

    Private ReadOnly file As String

    Public Sub New(file As String)
        Me.file = file
        ' File.Move throws if the file is missing or an ".aside" copy already exists, and nothing
        ' is then undone.
        IO.File.Move(file, file & ".aside")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The file is moved back even when the test fails, because Using calls Dispose on the way
        ' out.
        IO.File.Move(file & ".aside", file)
    End Sub
End Class
