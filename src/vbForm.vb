' Hosts a viewer control that converts drawing files to PDF and displays them, with buttons and
' check boxes wired straight to the control's methods and settings. On load the form works out a
' base folder from the startup path and points the control's temporary folder at a TEMP subfolder
' of it. It then converts a sample drawing into that folder and opens the result. That base
' folder, kept in strFilePath, is reused later for the PS folder, the file dialog's start folder
' and the stream example. Closing the form unloads the document and empties the temporary folder,
' so files written there last only for the session.
Imports SkySof
Public Class vbForm
    ''' <summary>
    ''' Base folder set once in Form1_Load and read by the open and stream handlers; it has no
    ''' trailing backslash, so every use adds one before the file or folder name.
    ''' </summary>
    Private strFilePath As String
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Errors are swallowed so that a failure to unload or delete never stops the form from
        ' closing.
        Try
            'Unload PDF file and delete any temporary files etc
            'you can use the code below or you can unload the file before every open instead
            ' it depends on what your doing with the file.
            DwgView1.UnloadPDF()
            'Kill will delete all files and subdirectories. 
            Kill(DwgView1.TempPath & "*.*")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bStatus As Boolean = False
        Dim strError As String = ""

        strFilePath = Application.StartupPath
        ' When run from the build output folder, the suffix is stripped so the project folder is
        ' used: a startup path of C:\Work\Demo_VB\bin\Debug becomes C:\Work, where test.dwg and
        ' the PS folder are looked for. Any other startup path is used unchanged.
        If strFilePath.EndsWith("\Demo_VB\bin\Debug") = True Then
            strFilePath = strFilePath.Replace("\Demo_VB\bin\Debug", "")
        End If
        ' TempPath has to be set before the conversion below, because the output file name is
        ' built from it; it ends in a backslash so names can be appended directly.
        OpenFileDialog1.InitialDirectory = strFilePath
        'Setup TEMP folder
        DwgView1.TempPath = strFilePath & "\TEMP\"

        'Create a PDF file from the DWG file
        bStatus = DwgView1.CreatePDFfromDWG(DwgView1.TempPath & "test.pdf", strFilePath & "\test.dwg", strFilePath & "\PS", False, 100, 610, 914, strError)
        ' On failure only the message is shown, with whatever text strError holds after the call;
        ' Path is not set and nothing is opened.
        If bStatus = False Then
            MsgBox("Unable to create a PDF file from a DWG file." & vbCrLf & strError, MsgBoxStyle.Exclamation, "PDF Create Error")
        Else
            ' OpenPDF with no arguments opens whatever Path holds, so Path is assigned first.
            DwgView1.Path = DwgView1.TempPath & "test.pdf"

            'Open PDF file
            bStatus = DwgView1.OpenPDF()   'Open DwgView1.Path PDF file

            If bStatus = False Then
                MsgBox("Unable to open PDF file.", vbExclamation Or vbOKOnly, "DWG Viewer .NET VB Demo")  'bStatus= False, print error message
            End If
            ' The title is set even when opening failed, so it then shows the path that was
            ' attempted.
            Me.Text = "DWG Viewer .NET VB Demo  - " & DwgView1.Path
        End If
    End Sub
    ''' <summary>
    ''' Not attached to any event; the button's Click is handled by Button1_Click_1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With On Error Resume Next, any runtime error in this handler is skipped and execution
        ' carries on at the next statement.
        On Error Resume Next
        Dim sPDFfilename As String
        Dim sDWGfileName As String
        Dim bSuccess As Boolean
        Dim strError As String
        Dim iResp As Int32
        iResp = MsgBox("Click the Yes button to open a file located on a disk." & vbCrLf & _
                       "Click the No button to open a file located on the internet.", MsgBoxStyle.YesNo, "DWG Viewer .NET Demo")
        ' Yes picks a local drawing and converts it before opening; No, the only other button,
        ' reads a URL and opens a PDF directly with no conversion.
        If iResp = MsgBoxResult.Yes Then
            'Open a DWG file from your harddrive and create/open a PDF
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                sDWGfileName = OpenFileDialog1.FileName
                ' TempPath ends in "\", so the bare file name is appended straight after it, with
                ' its extension (.dwg, .dxf or .dwf, in any case) changed to .pdf.
                sPDFfilename = DwgView1.TempPath & IO.Path.ChangeExtension(OpenFileDialog1.SafeFileName, ".pdf")
                ' strError starts empty so a failure message shows only what this conversion
                ' reports; the same PS folder and numeric arguments as in Form1_Load are passed.
                strError = ""
                Label2.Text = "Creating PDF from a DWG..."
                ' Refresh repaints the label at once; the conversion runs on the UI thread, so
                ' without it the new text would not be drawn until the handler returned.
                Label2.Refresh()
                bSuccess = DwgView1.CreatePDFfromDWG(sPDFfilename, sDWGfileName, strFilePath & "\PS", False, 100, 610, 914, strError)
                If bSuccess = False Then
                    MsgBox("Unable to create PDF file." & vbCrLf & strError, MsgBoxStyle.Exclamation, Nothing)
                    Exit Sub
                End If
                Label2.Text = "PDF created."
                ' Label2 keeps saying PDF created even if this open then fails.
                bSuccess = DwgView1.OpenPDF(sPDFfilename, Nothing, Nothing, Nothing, Nothing)
                If bSuccess = False Then
                    MsgBox("Unable to open file.", MsgBoxStyle.Exclamation, Nothing)
                Else
                    Me.Text = "DWG Viewer .NET VB Demo  - " & DwgView1.Path
                End If
            End If
        Else
            'Open a PDF file from the internet
            Dim strURL As String
            strURL = InputBox("Enter URL of PDF file (HTTP or FTP)", "Open PDF file located on the internet", "http://www.files.example/dwgvnet.pdf")
            ' InputBox returns an empty string both on Cancel and on a cleared box, and either one
            ' ends the handler here.
            If Len(strURL) = 0 Then
                Exit Sub
            End If
            bSuccess = DwgView1.OpenPDF(strURL, Nothing, Nothing, Nothing, Nothing)
            If bSuccess = False Then
                MsgBox("Unable to open file.", MsgBoxStyle.Exclamation, Nothing)
            Else
                Me.Text = "DWG Viewer .NET VB Demo  - " & DwgView1.Path
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Print the file
        DwgView1.PrintPDFWithDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Return Home
        DwgView1.GoHome()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Save as dialog
        DwgView1.SaveAsDialog()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'Zoom by percentage
        On Error Resume Next
        Dim sZoomPct As String
        Dim sZoomPctNew As String
        'Number from 1 to 6400 percent
        sZoomPct = DwgView1.ZoomPct.ToString
        ' The current zoom is offered as the default, so pressing OK unchanged applies the same
        ' value again.
        sZoomPctNew = InputBox("Enter number 1 through 6400", "Zoom Percentage", sZoomPct)
        If Len(sZoomPctNew) = 0 Then
            Exit Sub
        End If
        ' CShort raises an error for text that is not a number or lies outside the Short range; On
        ' Error Resume Next then skips the call and the zoom stays as it was. Values that fit a
        ' Short but fall outside 1 to 6400 are passed on as entered.
        DwgView1.SetZoomPct(CShort(sZoomPctNew))
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'Goto a page
        On Error Resume Next
        Dim sPageNo As String
        Dim sPageNoNew As String
        sPageNo = DwgView1.Page.ToString
        sPageNoNew = InputBox("Enter page number", "Page Number", sPageNo)
        If Len(sPageNoNew) = 0 Then
            Exit Sub
        End If
        ' As with the zoom box, text that CInt cannot convert skips the call and the page is left
        ' unchanged; entering 3 sends SetPageNo(3).
        DwgView1.SetPageNo(CInt(sPageNoNew))
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MsgBox("When ordering enter the coupon code SUM-KDQC to save 10%", MsgBoxStyle.Information, "Coupon Code")
        Dim myUrl As String = "https://www.regnow.com/softsell/nph-softsell.cgi?item=4459-68"
        ' Process.Start with a web address opens it in the default browser.
        System.Diagnostics.Process.Start(myUrl)

    End Sub

    Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        'Exit the application
        DwgView1.UnloadPDF()
        ' Close raises FormClosed, so the temp folder cleanup there also runs and UnloadPDF is
        ' called a second time; Mono's Application.Exit closes the form without raising it.
        Me.Close()
        ' Application.Exit ends the message loop for any forms still open after Close has run.
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'Goto First page
        DwgView1.FirstPage()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        'Goto Previous page
        DwgView1.PreviousPage()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        'Goto Next page
        DwgView1.NextPage()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        'Goto Last page
        DwgView1.LastPage()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        'Open the PDF file using a FileStream
        Try
            ' The stream is opened on a copy, so the file named dwgvnet.pdf in the base folder is
            ' never the one held open.
            FileCopy(strFilePath & "\dwgvnet.pdf", strFilePath & "\copy.tmp")

            Dim sourceFile As System.IO.Stream
            'Open the file to read from.
            sourceFile = System.IO.File.Open(strFilePath & "\copy.tmp", IO.FileMode.Open, IO.FileAccess.Read)

            ' The control is handed the open read-only stream; the title then shows whatever Path
            ' the control reports afterwards.
            DwgView1.OpenPDF(sourceFile)
            Me.Text = DwgView1.Path
        Catch
            MsgBox("Can't open file.")
        End Try
    End Sub

    ''' <summary>
    ''' Each check box in this group pairs a Disable call when ticked with the matching Enable call
    ''' when cleared, so clearing a box undoes its setting.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            DwgView1.DisablePrintDialog()
            System.Windows.Forms.MessageBox.Show("Click the Print Icon or press keys CTRL+P to see the effect", "Disable Print Dialog", MessageBoxButtons.OK)
        Else
            DwgView1.EnablePrintDialog()
        End If

    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            DwgView1.DisableSaveDialog()
        Else
            DwgView1.EnableSaveDialog()
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged

        If CheckBox4.Checked = True Then
            DwgView1.DisableSaveAsDialog()
            System.Windows.Forms.MessageBox.Show("Click the Save Icon to see the effect", "Disable Save As Dialog", MessageBoxButtons.OK)
        Else
            DwgView1.EnableSaveAsDialog()
        End If

    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged

        If CheckBox5.Checked = True Then
            DwgView1.DisablePreferencesDialog()
            System.Windows.Forms.MessageBox.Show("Press keys CTRL+K to see the effect", "Disable Page Preferences Dialog", MessageBoxButtons.OK)
        Else
            DwgView1.EnablePreferencesDialog()
        End If

    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged

        If CheckBox6.Checked = True Then
            DwgView1.DisableDocumentPropertiesDialog()
            System.Windows.Forms.MessageBox.Show("Press keys CTRL+D to see the effect", "Disable Document Properties Dialog", MessageBoxButtons.OK)
        Else
            DwgView1.EnableDocumentPropertiesDialog()
        End If
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged

        If CheckBox7.Checked = True Then
            DwgView1.DisablePopupMenus()
            System.Windows.Forms.MessageBox.Show("Right-click on the PDF file to see the effect", "Disable Popup Menus", MessageBoxButtons.OK)
        Else
            DwgView1.EnablePopupMenus()
        End If

    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged

        If CheckBox8.Checked = True Then
            ' Text copying is switched through a property rather than through a pair of methods.
            DwgView1.DisableTextCopy = True
            System.Windows.Forms.MessageBox.Show("Try copying some PDF text and pasting", "Disable Text Copying", MessageBoxButtons.OK)
        Else
            DwgView1.DisableTextCopy = False
        End If
    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged

        If CheckBox9.Checked = True Then
            DwgView1.DisableToolbar()
            System.Windows.Forms.MessageBox.Show("Click on any icon in the toolbar to see the effect", "Disable Toolbar", MessageBoxButtons.OK)
        Else
            DwgView1.EnableToolbar()
        End If

    End Sub

    Private Sub CheckBox10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged

        ' Runs on every change, ticked or cleared, and calls CloseToolbar each time; no matching
        ' call reopens the toolbar.
        DwgView1.CloseToolbar()

    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        On Error Resume Next
        Dim c As CheckBox

        ' Clearing a ticked box raises its CheckedChanged handler, so the matching Enable call
        ' runs. Boxes that are already clear raise nothing, and a ticked CheckBox10 calls
        ' CloseToolbar once more.
        For Each c In GroupBox1.Controls
            c.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Empty handler; entering the group has no effect.
    ''' </summary>
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Empty handler; the chosen file is read from FileName after ShowDialog returns OK.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub
End Class
