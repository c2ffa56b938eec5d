' Prints the flyer document and supplies two helpers: one walks template folders and one names a
' paper size. A print run resets the shared layout state first: running size, first ticket
' position and ticket counter. It then disables both print buttons, runs the print dialog and
' docToPrint.Print, and re-enables the buttons afterwards. PrintButtonClicked is True only while
' that print call runs.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '********************** Printing *********************************************
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' With the data group showing, ShowGroup is called with True before any layout values are
        ' read.
        If currentGroup = "grpData" Then
            ShowGroup(currentGroup, True, Nothing, Nothing)
        End If

        RuningHeight = TicketHeight
        RuningWidth = TicketWidth

        ' The ticket is centered only when the toolbar option is checked and a single document
        ' fills one page. For example, a page 850 wide with a ticket 400 wide gives TicketLeft
        ' 225.
        If TsbtnCenteredAll.Checked And SingleDocInOnePage Then
            TicketLeft = CInt((OrigPageWidth - TicketWidth) / 2)
            TicketTop = CInt((OrigPageHeight - TicketHeight) / 2)
        Else
            TicketLeft = TicketHorizontalSpacing
            TicketTop = TicketVerticalSpacing
        End If
        ' The counter restarts at zero for every print run.
        RuningTicketToPrint = 0

        ' Both buttons are disabled so a second click cannot start another run. They are
        ' re-enabled below whether the dialog was cancelled, printing succeeded or printing threw.
        ToolStripButton2.Enabled = False
        btnPrint.Enabled = False
        ' Collation and copies are reset, and the printer is preselected from the toolbar combo
        ' before the dialog opens.
        PrintDialog1.PrinterSettings.Collate = False
        PrintDialog1.PrinterSettings.Copies = 1
        PrintDialog1.PrinterSettings.PrinterName = Me.ToolStripCmbPrinters.Text
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            PrintButtonClicked = True
            Try
                ' The preview (and an export from it) leaves its own controller on the document.
                docToPrint.PrintController = New Printing.StandardPrintController
                docToPrint.Print()
            Catch ex As Exception
                ' Error number 5 or an RPC failure shows the offline message; any other error
                ' shows its raw message.
                If Err.Number = 5 Or ex.Message.Contains("The RPC server is unavailable") Then
                    MessageBox.Show(LanguageKeyWords.msgPrinterOffline, "Printing Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show(ex.Message, "Printing Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
        End If

        PrintButtonClicked = False
        ToolStripButton2.Enabled = True
        btnPrint.Enabled = True
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' The toolbar button reuses the print handler.
        btnPrint_Click(sender, e)
    End Sub
    '************************************ End of Printing *********************************************************************

    '************************************ General Routines *********************************************************************
    Private Function GetSubDir(ByVal SubDirPath As String) As String
        ' TemplateFilesPath is overwritten for every folder visited, and the walk does not descend
        ' into "CurrentFlyer". The result is therefore the last folder reached in depth-first
        ' order. A folder with no subfolders returns the field's previous value.
        For Each TemplateFilesSubFolder As String In My.Computer.FileSystem.GetDirectories(SubDirPath)
            TemplateFilesPath = TemplateFilesSubFolder
            Dim fname As String = My.Computer.FileSystem.GetDirectoryInfo(TemplateFilesSubFolder).Name
            If fname <> "CurrentFlyer" Then
                GetSubDir(TemplateFilesPath)
            End If
        Next
        Return TemplateFilesPath
    End Function

    Private Function GetPageNameFromSize(ByVal pWidth As Double, ByVal pHeight As Double) As String
        ' Sizes are in inches, matched exactly in either orientation. For example, 11 x 8.5 gives
        ' "Letter", but 8.27 x 11.7 gives "Custom Size".
        If (pWidth = 8.27 And pHeight = 11.69) Or (pWidth = 11.69 And pHeight = 8.27) Then
            Return "A4"
        ElseIf (pWidth = 8.5 And pHeight = 11) Or (pWidth = 11 And pHeight = 8.5) Then
            Return "Letter"
        ElseIf (pWidth = 8.5 And pHeight = 14) Or (pWidth = 14 And pHeight = 8.5) Then
            Return "Legal"
        ElseIf (pWidth = 5.83 And pHeight = 8.27) Or (pWidth = 8.27 And pHeight = 5.83) Then
            Return "A5"
        ElseIf (pWidth = 11.7 And pHeight = 16.5) Or (pWidth = 16.5 And pHeight = 11.7) Then
            Return "A3"
        ElseIf (pWidth = 2.9 And pHeight = 4.1) Or (pWidth = 4.1 And pHeight = 2.9) Then
            Return "A7"
        Else
            Return "Custom Size"
        End If
    End Function
End Class
