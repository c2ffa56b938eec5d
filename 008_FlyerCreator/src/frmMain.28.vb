Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renders the flyer to preview pages and shows them from the first page, leaving OrigPageWidth
    ''' and OrigPageHeight as they were on entry.
    ''' </summary>
    Private Sub ImagesFromPrintController()
        ppc = New System.Drawing.Printing.PreviewPrintController
        ' Save the original values of the printable page drawing surface.
        TempOrigPageWidth = OrigPageWidth
        TempOrigPageHeight = OrigPageHeight
        ' Save before this call, because the page width and height are restored from the Temp
        ' fields after it.
        InitializePrintPreview()
        ' Restore the saved values of the printable page drawing surface.
        OrigPageWidth = TempOrigPageWidth
        OrigPageHeight = TempOrigPageHeight
        ' Set the PrintController property of the PrintDocument you want to use 
        ' when generating the images.
        docToPrint.PrintController = ppc
        ' Print through the preview print controller to generate a series of images
        docToPrint.Print()
        ' Initialize the preview again because the print preview generation process initializes these values
        InitializePrintPreview()
        ' Reset the original printable page drawing surface width and height
        OrigPageWidth = TempOrigPageWidth
        OrigPageHeight = TempOrigPageHeight
        PrintPreviewControl1.Document = docToPrint
        PrintPreviewControl1.StartPage = 0
        ' Processes pending messages so the preview can repaint before returning.
        System.Windows.Forms.Application.DoEvents()
    End Sub
#Region "Declarations for the ShellExecute function"
    ''' <summary>
    ''' Fields are marshalled in declaration order, so they must not be reordered, and cbSize must
    ''' hold the marshalled size of this structure.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
    Private Structure SHELLEXECUTEINFO
        Public cbSize As Integer
        Public fMask As UInteger
        Public hwnd As IntPtr
        Public lpVerb As String
        Public lpFile As String
        Public lpParameters As String
        Public lpDirectory As String
        Public nShow As Integer
        Public hInstApp As IntPtr
        Public lpIDList As Integer
        Public lpClass As String
        Public hkeyClass As IntPtr
        Public dwHotKey As Integer
        Public hIcon As IntPtr
        Public hProcess As IntPtr
    End Structure
#End Region
End Class
