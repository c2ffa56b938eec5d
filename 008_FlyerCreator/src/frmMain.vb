' Holds the main form's declarations: designer-created controls, editor state shared by the form's
' handlers, and the Win32 entry points it calls. The controls are Friend WithEvents fields, so a
' handler with a Handles clause is attached whenever a field is assigned and moves to the new
' object if the field is reassigned. The state fields cover the current and copied controls, zoom
' and DPI values, original and temporary page sizes, and counters and spacing for laying out
' several tickets on a printed page. Option Compare Binary makes string comparisons in the form
' case-sensitive by ordinal value, and Option Infer Off requires every local to be declared with
' an explicit type.
Option Compare Binary
Option Explicit On
Option Infer Off
Imports System.Web
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports FlyerCreator.Classes
Imports FlyerCreator.FlyerDesign_BAL
Imports FlyerCreator.AppConstants

Imports WinForms = System.Windows.Forms
Imports Microsoft.Win32
Imports iTextSharp.text
Imports iTextSharp.text.pdf


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field raises events only while it refers to a control; it is Nothing until
    ''' the designer's initialization code assigns it.
    ''' </summary>
    Friend WithEvents TrackImgShadow As System.Windows.Forms.TrackBar
    Friend WithEvents cgImgRotation As EvleTix.CollapsableGroup
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblImgLocation As System.Windows.Forms.Label
    Friend WithEvents lblImgSize As System.Windows.Forms.Label
    Friend WithEvents lblImgRotate As System.Windows.Forms.Label
    Friend WithEvents txtImgWidth As System.Windows.Forms.TextBox
    Friend WithEvents TrackImgRotation As System.Windows.Forms.TrackBar
    Friend WithEvents txtImgHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtImgRotationWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtImgY As System.Windows.Forms.TextBox
    Friend WithEvents txtImgX As System.Windows.Forms.TextBox
    Friend WithEvents GrpEditPageProperties As System.Windows.Forms.GroupBox
    Friend WithEvents lblPSize As System.Windows.Forms.Label
    Friend WithEvents btnUpdateFlyerBGColor As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblPBackColor As System.Windows.Forms.Label
    Friend WithEvents txtUpdatePageHeight As System.Windows.Forms.TextBox
    Friend WithEvents CmbUpdatePageScale As System.Windows.Forms.ComboBox
    Friend WithEvents txtUpdatePageWidth As System.Windows.Forms.TextBox
    Friend WithEvents btnResetPageDefault As System.Windows.Forms.Button
    Friend WithEvents CmbUpdatePageSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblPDPI As System.Windows.Forms.Label
    Friend WithEvents btnEditPageProperties As System.Windows.Forms.Button
    Friend WithEvents mnuMaximize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblCurrentFlyerName As System.Windows.Forms.Label
    Friend WithEvents ToolStripCmbFlyerZoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents CmbUpdatePageDpi As System.Windows.Forms.ComboBox
    Friend WithEvents PicVerticalRuler As FlyerCreator.Telbetec.UtilityLibrary.Controls.RulerControl
    Friend WithEvents PicHorizentalRuler As FlyerCreator.Telbetec.UtilityLibrary.Controls.RulerControl
    Friend WithEvents pnlInnerEnterData As System.Windows.Forms.Panel
    Friend WithEvents PropertyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddNewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSbtnPlugins As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CmbTemplateLocation As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripbtnNextPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripbtnBackPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripcmbDocumentStyleOnPage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripCmbPrinters As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripCmbPageSizes As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblLeftMargin As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TStxtLeftMargin As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents lblTopMargin As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TStxtTopMargin As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TsbtnCenteredAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPrintPageCount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSbtnLandscape As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSbtnPortrait As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPStyle As System.Windows.Forms.Label
    Friend WithEvents TSlblMagnifierImage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents rbtnPagePortrait As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPageLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents pnlListViewContainer As System.Windows.Forms.Panel
    Friend WithEvents lvTemplatesNew As Manina.Windows.Forms.ImageListView
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAddImageFromCamera As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddImageFromcamera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineTemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlMainContainer As System.Windows.Forms.Panel


#Region "Global variables"
    ' Event If the user clicks on the Form titlebar and moves...
    Private Const WM_NCLBUTTONDOWN As Short = &HA1S
    ''' <summary>
    ''' HTCAPTION is the Win32 hit-test code for the caption bar; sending WM_NCLBUTTONDOWN with it
    ''' makes Windows treat the press as a press on the title bar and start its usual window move.
    ''' </summary>
    Private Const HTCAPTION As Short = 2
    Private strFlyerDefaultValues As String
    Private strFlyerTempValues As String
    Public TemplateFilesPath As String
    ''' <summary>
    ''' The list is not created here, so it stays Nothing until some code assigns a new List to it.
    ''' </summary>
    Private strControlsList As List(Of String)

    Public currentGroup As String
    Public strOSName As String
    Private strBgName As String
    Private sFileName As String
    Public CurPicturebox As FlyerCreator.PictureBoxEx
    Public CurrentSelectedControl As Control
    Public ShadSelectedControl As Control
    Public CopyedControl As Control
    Private TemplateHeight As Double
    Private TemplateWidth As Double
    Public lPageZoomFactor As Double
    Public lPagePreviousZoomFactor As Double
    Public lPageTempPrevZoomFactor As Double
    Private ResizeRatioFactor As Double
    Private iMouseDownX As Integer
    Private iMouseDownY As Integer
    Public lDpi As Integer
    Public lOldDpi As Integer
    Private mousepos As Integer
    Private intTextSizeVal As Integer
    Private bImageRotate As Boolean


    Private pixtwix As PixTwixLib.PixTwix
    Private TextColor As System.Drawing.Color
    Private PrintButtonClicked As Boolean
    Private strSelectedImage As String
    ''' <summary>
    ''' An Image holds unmanaged GDI+ resources that are freed only when it is disposed, so
    ''' replacing this reference does not free the previous image.
    ''' </summary>
    Private TempStoreImage As System.Drawing.Image
    Private FlyerWorkingPath As String
    Public strSelectedFlyerName As String
    Private strTID1 As String
    Private strTID2 As String
    Private currentX As Integer
    Private currentY As Integer

    ''' <summary>
    ''' Windows sends this message on power events such as suspend and resume; the constant has no
    ''' As clause, so it takes the type of its hexadecimal literal, Integer.
    ''' </summary>
    Private Const WM_POWERBROADCAST = &H218
    ''' <summary>
    ''' The SendMessageA alias selects the ANSI entry point; a Declare without Auto also marshals
    ''' strings as ANSI.
    ''' </summary>
    Private Declare Function SendMessage Lib "User32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Long) As Integer
    Private Declare Sub ReleaseCaptureNative Lib "User32" Alias "ReleaseCapture" ()
    ''' <summary>
    ''' This wrapper catches EntryPointNotFoundException, so callers can release mouse capture on a
    ''' platform without this User32 export and carry on without handling the error themselves.
    ''' </summary>
    Private Sub ReleaseCapture()
        Try
            ReleaseCaptureNative()
        Catch ex As EntryPointNotFoundException
            ' Outside Windows there is no such call, and no Windows capture to release.
        End Try
    End Sub
    ''' <summary>
    ''' With CharSet.Auto the marshaller picks the Unicode ShellExecuteExW on current Windows; the
    ''' structure is passed ByRef so the call can write results, such as a process handle, back into
    ''' the caller's copy.
    ''' </summary>
    <DllImport("shell32", EntryPoint:="ShellExecuteEx", CharSet:=CharSet.Auto)> _
    Private Shared Function ShellExecuteEx(ByRef lpExecInfo As SHELLEXECUTEINFO) As Integer
    End Function
    ''' <summary>
    ''' This is the shell's SEE_MASK_INVOKELIST flag, set in the structure's fMask so the requested
    ''' verb is run through the item's shortcut-menu handler.
    ''' </summary>
    Private Const SEE_MASK_INVOKELIST As Integer = &HC

    Private SelectedControlIndex As Integer

#End Region

#Region "Declarations For Flyer Creator."
    Public LastUsedPicturebox As String
    ''' <summary>
    ''' The string has alternating description and pattern parts separated by "|", with ";" between
    ''' the patterns of one entry; the first entry covers the four image types and leaves out the
    ''' video types listed in the last entry.
    ''' </summary>
    Private Const strFileFilters As String = "All Graphic Files|*.jpg;*.gif;*.png;*.bmp|JPEG Files|*.jpg|Gif Files|*.gif|PNG Files|*.png|Bmp Files|*.bmp|Video Files (avi qt mov mpg mpeg wmv)|*.avi;*.qt;*.mov;*.mpg;*.mpeg;*.wmv"
    ''' <summary>
    ''' Auto selects ExtractIconW; the call returns IntPtr.Zero when the file has no icon at that
    ''' index, and each non-zero handle stays allocated until it is passed to DestroyIcon.
    ''' </summary>
    Public Declare Auto Function ExtractIcon Lib "shell32" (ByVal hInstance As IntPtr, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As IntPtr
    Public Declare Function DestroyIcon Lib "user32" (ByVal hIcon As IntPtr) As Boolean
    ''' <summary>
    ''' The Orig fields and their Temp counterparts are kept as two separate pairs, so a page size
    ''' can be saved in one pair while the other is changed.
    ''' </summary>
    Private OrigPageWidth As Double
    Private OrigPageHeight As Double
    Private TempOrigPageWidth As Double
    Private TempOrigPageHeight As Double
    Private TicketHeight As Integer
    Private TicketWidth As Integer
    Private TicketLeft As Integer
    Private TicketTop As Integer
    Private RuningHeight As Integer
    Private RuningWidth As Integer
    ''' <summary>
    ''' These ticket fields are plain Integers, so they hold whole values only and start at zero
    ''' until they are assigned.
    ''' </summary>
    Private RuningTicketToPrint As Integer
    Private TotalTicketsToPrint As Integer
    Private TicketHorizontalSpacing As Integer
    Private TicketVerticalSpacing As Integer
    Private FlyerHeight As Integer
    Private FlyerWidth As Integer
    Private PreLocation As System.Drawing.Point
    Private PreSize As System.Drawing.Point

#End Region

End Class
