' Converts flyer templates stored as zip archives (.fly files) into a single XML file of another
' dataset schema, with their images embedded as Base64 text. FunLoadOldTemplate unpacks one
' archive into a CurrentFlyer working folder under the application path and reads its 1.xml or
' 2.xml into objPageDataset. funSaveFlyer then maps that dataset's rows into a NewDataSet and
' writes it to strDFileName, so the two must run in that order and share those fields. The convert
' button runs this for one chosen file, or for every .fly file under a chosen folder, writing into
' a NewFlyer folder. The Load handler instead runs it once for a source|destination pair given on
' the command line, then ends the process.
Imports System.IO
Imports Ionic.Zip
Public Class frmTemplateConvertor
    ''' <summary>
    ''' Set by GetSubDir as a side effect while it walks the extracted folders; it also becomes
    ''' GetSubDir's return value.
    ''' </summary>
    Public TemplateFilesPath As String
    Public TemplateFolderName As String
    ''' <summary>
    ''' Bare file name of the source template; in file mode and directory mode it becomes the output
    ''' file name inside the NewFlyer folder, so "summer.fly" is written as NewFlyer\summer.fly.
    ''' </summary>
    Public TemplateFilesName As String
    Dim dr As DataRow = Nothing
    ''' <summary>
    ''' Filled by FunLoadOldTemplate and read by funSaveFlyer; it is replaced with a new instance on
    ''' every load, so rows from an earlier template never carry over.
    ''' </summary>
    Dim objPageDataset As dsAlbumPage
    Dim strFileName As String = Nothing
    ''' <summary>
    ''' Destination path that funSaveFlyer writes to; set by the convert button or taken from the
    ''' second part of the command line.
    ''' </summary>
    Dim strDFileName As String = Nothing
    ''' <summary>
    ''' Accumulates .fly paths found by ProcessDirectory; it is only appended to there, so the
    ''' caller clears it before each scan.
    ''' </summary>
    Dim strFileList As New List(Of String)
    ''' <summary>
    ''' Captured once when the form is created; the Load handler splits it into source and
    ''' destination paths.
    ''' </summary>
    Dim strCommand As String = Command()
    Dim CurrentLanguage As String = "English"

    Public Function FunLoadOldTemplate(ByVal strFileName As String) As Boolean
        Try
            ' The working folder is deleted and recreated so files from a previously converted
            ' template cannot be picked up by this one.
            If IO.Directory.Exists(Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer") Then
                Directory.Delete(Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer", True)
            End If
            Directory.CreateDirectory(Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer")
            Dim zipToUnpack As String = strFileName
            Dim targetDir As String = Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer"
            Using zip1 As ZipFile = ZipFile.Read(zipToUnpack)

                Dim e As ZipEntry
                ' here, we extract every entry, but we could extract  
                ' based on entry name, size, date, etc.  
                Dim fullTargetDir As String = Path.GetFullPath(targetDir).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
                For Each e In zip1
                    ' Each entry name is resolved against the target folder; an entry such as
                    ' "..\x.txt" resolves outside it, fails the prefix test and is not extracted,
                    ' while every other entry overwrites any existing file.
                    Dim entryPath As String = Path.GetFullPath(Path.Combine(fullTargetDir, e.FileName))
                    If Not entryPath.StartsWith(fullTargetDir, StringComparison.OrdinalIgnoreCase) Then
                        Continue For
                    End If
                    e.Extract(targetDir, ExtractExistingFileAction.OverwriteSilently)
                Next
                zip1.Dispose()
            End Using
            Dim CurrentTemplatePath As String = Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer"
            Dim strOldFileName As String = ""
            ' Or (not OrElse) evaluates both tests. If either 1.xml or 2.xml is absent at the top
            ' level, the archive is treated as keeping its files in a nested folder, and that
            ' folder's top-level files are copied up beside CurrentFlyer's root.
            If Not My.Computer.FileSystem.FileExists(CurrentTemplatePath & "\1.xml") Or Not My.Computer.FileSystem.FileExists(CurrentTemplatePath & "\2.xml") Then
                ' The returned path is the last folder visited by GetSubDir's depth-first walk, so
                ' for nested content the deepest or last listed folder wins.
                strOldFileName = GetSubDir(CurrentTemplatePath)

                If IO.Directory.Exists(strOldFileName) Then
                    Dim diSource As New IO.DirectoryInfo(strOldFileName)
                    Dim fiSource As IO.FileInfo() = diSource.GetFiles("*.*", SearchOption.TopDirectoryOnly)
                    For Each fiSoruce1 As IO.FileInfo In fiSource
                        File.Copy(fiSoruce1.FullName.ToString, CurrentTemplatePath & "\" & fiSoruce1.Name, True)
                    Next
                End If
            End If
            ' A "Documents and Settings" folder extracted from the archive is removed so it does
            ' not stay in the working folder.
            If IO.Directory.Exists(CurrentTemplatePath & "\Documents and Settings") Then
                Directory.Delete(CurrentTemplatePath & "\Documents and Settings", True)
            End If

            objPageDataset = New dsAlbumPage
            Dim strOldFileName1 As String = "1.xml"
            ' 1.xml is preferred when both exist. If neither exists, nothing is read,
            ' objPageDataset stays empty and the function still returns True.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer\1.xml") Or My.Computer.FileSystem.FileExists(Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer\2.xml") Then
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer\1.xml") Then
                    strOldFileName1 = "1.xml"
                ElseIf My.Computer.FileSystem.FileExists(Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer\2.xml") Then
                    strOldFileName1 = "2.xml"
                End If
                objPageDataset.ReadXml(Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer\" & strOldFileName1)
            End If
            Return True
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Return False
        Finally
            GC.Collect()
        End Try
    End Function
    ''' <summary>
    ''' Walks SubDirPath depth first, overwriting TemplateFilesPath with every folder it meets and
    ''' not recursing into a folder named CurrentFlyer. The recursive call's return value is
    ''' ignored; the shared field carries the result. Example: with CurrentFlyer\A\B and
    ''' CurrentFlyer\C it visits A, B and then C, and returns C. With no subfolders it returns
    ''' whatever TemplateFilesPath held before.
    ''' </summary>
    Private Function GetSubDir(ByVal SubDirPath As String) As String
        Dim subDir As String

        For Each subDir In My.Computer.FileSystem.GetDirectories(SubDirPath)
            TemplateFilesPath = subDir
            subDir = My.Computer.FileSystem.GetDirectoryInfo(subDir).Name
            If subDir <> "CurrentFlyer" Then
                GetSubDir(TemplateFilesPath)
            End If
        Next
        Return TemplateFilesPath
    End Function

    Private Sub cmdConvertor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvertor.Click
        Try
            ' An empty source box makes the click do nothing, which is also the result of
            ' cancelling the browse dialog.
            If txtSourceTemplate.Text <> "" Then
                lblNewTemplatePath.Visible = False
                Me.Cursor = Cursors.WaitCursor
                lblLoading.Visible = True
                picProgressLoading.Visible = True
                If optFile.Checked = True Then
                    ' File mode relies on TemplateFilesName having been set by
                    ' cmdBrowseSource_Click; CreateDirectory returns the existing folder if it is
                    ' already there.
                    strDFileName = Directory.CreateDirectory(Application.StartupPath & "\Easy Flyer Creator\NewFlyer").FullName & "\" & TemplateFilesName
                    If FunLoadOldTemplate(txtSourceTemplate.Text) Then
                        If Not funSaveFlyer() Then
                            Me.Cursor = Cursors.Default
                            lblLoading.Visible = False
                            picProgressLoading.Visible = False
                        End If
                    Else
                        Me.Cursor = Cursors.Default
                        lblLoading.Visible = False
                        picProgressLoading.Visible = False
                    End If
                Else
                    ' Directory mode scans the chosen folder and all its subfolders, then converts
                    ' each file in turn. The shared strFileName field is the loop variable, so
                    ' afterwards it holds the last path processed.
                    strFileList.Clear()
                    ProcessDirectory(txtSourceTemplate.Text)
                    Dim AllConverted As Boolean = True
                    For Each strFileName In strFileList
                        TemplateFilesName = Path.GetFileName(strFileName)
                        strDFileName = Directory.CreateDirectory(Application.StartupPath & "\Easy Flyer Creator\NewFlyer").FullName & "\" & TemplateFilesName
                        ' A load failure stops the whole batch at that file, while a save failure
                        ' only marks the batch as not fully converted and moves on to the next
                        ' file.
                        If FunLoadOldTemplate(strFileName) Then
                            If funSaveFlyer() Then
                            Else
                                AllConverted = False
                            End If
                        Else
                            AllConverted = False
                            ' Reset in the Finally block as well; these lines clear the busy
                            ' indicators before the loop is left.
                            lblNewTemplatePath.Text = "Template Has Failed to convert.... " & vbNewLine & strFileName
                            Me.Cursor = Cursors.Default
                            lblLoading.Visible = False
                            picProgressLoading.Visible = False
                            Exit For
                        End If
                    Next
                    Me.Cursor = Cursors.Default
                    lblLoading.Visible = False
                    picProgressLoading.Visible = False
                    ' Visibility of this label is left as funSaveFlyer last set it. After a failure it keeps
                    ' the failure text, in red.
                    If AllConverted Then
                        lblNewTemplatePath.Text = "Template Has converted Successfully.... " & vbNewLine & Application.StartupPath & "\Easy Flyer Creator\NewFlyer\"
                    Else
                        lblNewTemplatePath.ForeColor = Drawing.Color.Red
                    End If

                End If

            End If
        Catch ex As Exception

        Finally
            ' Runs on success, failure and on any exception swallowed above, so the busy cursor
            ' and loading indicators never stay on.
            Me.Cursor = Cursors.Default
            lblLoading.Visible = False
            picProgressLoading.Visible = False

        End Try
    End Sub
    ''' <summary>
    ''' The dialog result is not checked: cancelling the file dialog leaves FileName empty, which
    ''' empties the source box and so disables conversion.
    ''' </summary>
    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click
        lblNewTemplatePath.Visible = False
        If optFile.Checked Then
            OpenFileDialog1.Title = "Select Flyer File"
            OpenFileDialog1.Filter = "Easy Flyer Creator Template|*.fly"
            ' Both dialogs start in the Templates folder under the common application data folder.
            OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Easy Flyer Creator\Templates\"
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.ShowDialog()
            txtSourceTemplate.Text = OpenFileDialog1.FileName
            TemplateFilesName = Path.GetFileName(OpenFileDialog1.FileName)
        Else
            FolderBrowserDialog1.Description = "Select Flyer Directory"
            FolderBrowserDialog1.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Easy Flyer Creator\Templates\"
            FolderBrowserDialog1.ShowNewFolderButton = False
            FolderBrowserDialog1.ShowDialog()
            txtSourceTemplate.Text = FolderBrowserDialog1.SelectedPath
            TemplateFolderName = Path.GetFileName(FolderBrowserDialog1.SelectedPath)
        End If
    End Sub
    ''' <summary>
    ''' Builds a NewDataSet from objPageDataset and writes it to strDFileName, so FunLoadOldTemplate
    ''' must have succeeded first. It produces one Flyer row, one Label row per text item and one
    ''' Image row per picture that loads. Image files are read from the CurrentFlyer working folder
    ''' and stored as Base64 of the bytes given by the Bitmap type converter. Returns False and
    ''' shows the error in the status label on any exception outside the per-image handlers.
    ''' </summary>
    Public Function funSaveFlyer() As Boolean
        Try
            Dim ChangeNewDatasetObj As New NewDataSet
            ChangeNewDatasetObj.Tables("Flyer").Rows.Add()
            ' Page size and zoom come from the first row of the source's first table; DPI,
            ' background colour and colour type are fixed values rather than read from the source.
            ChangeNewDatasetObj.Tables("Flyer").Rows(0).Item("Size") = objPageDataset.Tables(0).Rows(0).Item("objTemplateSize").ToString
            ChangeNewDatasetObj.Tables("Flyer").Rows(0).Item("ZoomFactor") = objPageDataset.Tables(0).Rows(0).Item("objTemplateZoomFactor").ToString
            ChangeNewDatasetObj.Tables("Flyer").Rows(0).Item("FlyerDPI") = "300"
            ChangeNewDatasetObj.Tables("Flyer").Rows(0).Item("BackColor") = Color.White.Name
            ChangeNewDatasetObj.Tables("Flyer").Rows(0).Item("FlyerColorType") = "RGB"

            ' The background is the row whose objName is exactly 'BGImage'; only the first match
            ' is used, and without one the background columns are left unset.
            Dim BGImageRow As DataRow() = objPageDataset.Tables(0).Select("objName ='BGImage'")
            Dim BGImageStr As String
            If BGImageRow.Length > 0 Then
                BGImageStr = BGImageRow(0)("objImagePath").ToString
                ' The relative path from the source XML is joined to the working folder, and
                ' backslashes become forward slashes before loading.
                Dim objImage As Image = Image.FromFile((Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer\" & BGImageStr).Replace("\", "/"))
                ChangeNewDatasetObj.Tables("Flyer").Rows(0).Item("BackgroundImageName") = BGImageStr
                Dim cnvt As ComponentModel.TypeConverter = ComponentModel.TypeDescriptor.GetConverter(GetType(Bitmap))
                ChangeNewDatasetObj.Tables("Flyer").Rows(0).Item("BackgroundImageData") = Convert.ToBase64String(cnvt.ConvertTo(objImage, GetType(Byte())))
                objImage.Dispose()
                cnvt = Nothing
                GC.Collect()
            End If
            BGImageRow = Nothing

            Dim lblCount As Integer = 0
            Dim imgCount As Integer = 0
            Dim objImgPath As String = ""
            Dim TempDownload As Boolean = True
            For Each TempM As DataRow In objPageDataset.Tables("tblAlbumPage").Rows
                ' StartsWith here is case-sensitive, so only names beginning with a lowercase "l"
                ' become labels and a lowercase "p" is needed for pictures.
                If TempM("objName").ToString.StartsWith("l") Then
                    ChangeNewDatasetObj.Tables("Label").Rows.Add()
                    ' Rows are only ever appended to this table, so lblCount always equals the
                    ' index of the row just added.
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("ControlName") = TempM("objName").ToString
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("SequenceNo") = lblCount
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("SubType") = "Text"
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("XLoc") = TempM("objXLoc").ToString
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("YLoc") = TempM("objYLoc").ToString
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("Height") = TempM("objHeight").ToString
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("Width") = TempM("objWidth").ToString
                    ' The pairing of target and source columns is fixed in these lines; the target
                    ' column on the left is filled from exactly the source column named on the
                    ' right.
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("Text") = TempM("objShadowDirection").ToString
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("FontName") = TempM("objBrightness")
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("FontStyle") = TempM("objContrast").ToString
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("FontSize") = TempM("objSaturation")
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("TextAlign") = TempM("objTextAlign")
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("Angle") = TempM("objAngle").ToString
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("Outline") = TempM("objOutline")
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("OutlineColor") = TempM("objOutlineColor")
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("ShadowColor") = TempM("objShadowColor")
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("Shadow") = TempM("objShadow")
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("ShadowDirection") = TempM("objTextShadowDirection")
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("TextFaceColor") = TempM("objShapeFillColor")
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("AccessibleName") = TempM("objCtrlCaption")
                    ChangeNewDatasetObj.Tables("Label").Rows(lblCount).Item("SubTypeParameters") = ""
                    lblCount += 1
                ElseIf TempM("objName").ToString.StartsWith("p") And Not (TempM("objName").ToString.Contains("_Shade")) And Not (TempM("objName").ToString.Contains("_Border")) Then
                    ChangeNewDatasetObj.Tables("Image").Rows.Add()
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("AccessibleName") = TempM("objCtrlCaption")
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("ControlName") = TempM("objName").ToString
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("SequenceNo") = imgCount
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("SubType") = "Picture"
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("XLoc") = TempM("objXLoc").ToString
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("YLoc") = TempM("objYLoc").ToString
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("Height") = TempM("objHeight").ToString
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("Width") = TempM("objWidth").ToString
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("Outline") = TempM("objOutline")
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("OutlineColor") = TempM("objOutlineColor")
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("Shadow") = TempM("objShadow")
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("ShadowColor") = TempM("objShadowColor")
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("ShadowDirection") = TempM("objShadowDirection").ToString
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("Angle") = TempM("objAngle")
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("ImageName") = TempM("objImagePath")
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("ImageSourcePath") = TempM("objImageSourcePath")
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("MaskPath") = TempM("objMaskPath")
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("AccessibleName") = TempM("objCtrlCaption")
                    ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("SubTypeParameters") = ""
                    Dim cnvt As ComponentModel.TypeConverter
                    cnvt = ComponentModel.TypeDescriptor.GetConverter(GetType(Bitmap))
                    ' TempDownload flags whether any file for this picture failed to load; it
                    ' decides below whether the row is kept.
                    TempDownload = False
                    Try

                        ' An empty image or mask path is skipped without error, so such a picture
                        ' keeps its row with no image data.
                        If Not TempM("objImagePath").ToString = "" Then
                            Dim objImage As Image = Image.FromFile((Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer\" & TempM("objImagePath").ToString).Replace("\", "/"))
                            ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("ImageData") = Convert.ToBase64String(cnvt.ConvertTo(objImage, GetType(Byte())))
                            objImage.Dispose()
                            GC.Collect()
                        End If
                        If Not TempM("objMaskPath").ToString = "" Then
                            Dim objMask As Image = Image.FromFile((Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer\" & TempM("objMaskPath").ToString).Replace("\", "/"))
                            ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("MaskData") = Convert.ToBase64String(cnvt.ConvertTo(objMask, GetType(Byte())))
                            objMask.Dispose()
                            GC.Collect()
                        End If
                    Catch ex As Exception
                        ' Failed paths are collected one per line and shown together in a single
                        ' message after the file is written.
                        If objImgPath = "" Then
                            objImgPath = TempM("objImagePath").ToString & vbNewLine
                        Else
                            objImgPath = objImgPath & TempM("objImagePath").ToString & vbNewLine
                        End If
                        TempDownload = True
                    End Try
                    Try
                        ' The mask is read again in its own Try. When the first block failed on
                        ' the mask, the image path is already listed from that block and the mask
                        ' path is added here too.
                        If Not TempM("objMaskPath").ToString = "" Then
                            Dim objMask1 As Image = Image.FromFile((Application.StartupPath & "\Easy Flyer Creator\CurrentFlyer\" & TempM("objMaskPath").ToString).Replace("\", "/"))
                            ChangeNewDatasetObj.Tables("Image").Rows(imgCount).Item("MaskData") = Convert.ToBase64String(cnvt.ConvertTo(objMask1, GetType(Byte())))
                            objMask1.Dispose()
                            GC.Collect()
                        End If
                    Catch ex As Exception
                        If objImgPath = "" Then
                            objImgPath = TempM("objMaskPath").ToString & vbNewLine
                        Else
                            objImgPath = objImgPath & TempM("objMaskPath").ToString & vbNewLine
                        End If
                        TempDownload = True
                    End Try
                    cnvt = Nothing
                    ' A picture with any failed file is dropped and imgCount is not advanced, so
                    ' the next picture reuses the index. Example: p1 loads into row 0, p2's file
                    ' is missing so row 1 is added then removed, and p3 then becomes row 1.
                    If TempDownload = False Then
                        imgCount += 1
                    Else
                        ChangeNewDatasetObj.Tables("Image").Rows.RemoveAt(imgCount)
                    End If

                End If
            Next
            Dim i As Control
            i = Nothing

            ' WriteXml writes the whole dataset to the destination path; it is reached even when
            ' some pictures were dropped.
            ChangeNewDatasetObj.WriteXml(strDFileName)
            If Not objImgPath = "" Then
                MessageBox.Show("The Following images are failed to Convert into new version..." & vbNewLine & objImgPath, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            lblNewTemplatePath.Visible = True
            lblNewTemplatePath.ForeColor = Drawing.Color.Green
            ' In directory mode the caller sets the success text once the whole batch has run, so
            ' it is written here only in file mode.
            If optFile.Checked = True Then
                lblNewTemplatePath.Text = "Template Has converted Successfully.... "
            End If

            Return True
        Catch ex As Exception
            lblNewTemplatePath.Visible = True
            lblNewTemplatePath.ForeColor = Drawing.Color.Red
            lblNewTemplatePath.Text = "Template Has Failed to convert.... " & vbNewLine & ex.Message
            Console.WriteLine(lblNewTemplatePath.Text)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds the .fly files of targetDirectory before recursing into each subfolder, so the list is
    ''' in depth-first order with each folder's files ahead of its children's.
    ''' </summary>
    Private Sub ProcessDirectory(ByVal targetDirectory As String)
        ' Process the list of files found in the directory.  
        Dim fileEntries As String() = Directory.GetFiles(targetDirectory, "*.fly")
        For Each fileName As String In fileEntries
            strFileList.Add(fileName.ToString)
        Next

        ' Recurse into subdirectories of this directory.  
        Dim subdirectoryEntries As String() = Directory.GetDirectories(targetDirectory)
        For Each subdirectory As String In subdirectoryEntries
            ProcessDirectory(subdirectory)
        Next
    End Sub
    Private Sub frmTemplateConvertor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The command line is expected as one "source|destination" value, and quotes are
            ' stripped first. Example: "C:\a\old.fly|C:\b\new.fly" gives source C:\a\old.fly and
            ' destination C:\b\new.fly. With no arguments the form stays interactive.
            strCommand = strCommand.Replace("""", "")
            If strCommand.Length > 0 Then
                Dim PathNames As String() = strCommand.Split("|")
                If PathNames.Length > 0 Then
                    ' Command-line mode hides the interactive controls so the form shows only
                    ' progress.
                    optDirectory.Visible = False
                    optFile.Visible = False
                    cmdBrowseSource.Visible = False
                    cmdConvertor.Visible = False
                    strFileName = PathNames(0)
                    strDFileName = PathNames(1)
                    txtSourceTemplate.Text = strFileName
                    txtSourceTemplate.Enabled = False
                    picProgressLoading.Visible = True
                    ' The form is shown and the message queue is pumped so it is painted before
                    ' the blocking conversion starts.
                    Me.Show()
                    Application.DoEvents()
                    Application.DoEvents()
                    If txtSourceTemplate.Text <> "" Then
                        lblNewTemplatePath.Visible = False
                        Me.Cursor = Cursors.WaitCursor
                        lblLoading.Visible = True
                        picProgressLoading.Visible = True
                        ' Every outcome ends the process; "Done" on the console appears only when
                        ' both loading and saving succeed.
                        If FunLoadOldTemplate(txtSourceTemplate.Text) Then
                            If funSaveFlyer() Then
                                Me.Cursor = Cursors.Default
                                lblLoading.Visible = False
                                picProgressLoading.Visible = False
                                Console.WriteLine("Done")
                                End
                            Else
                                End
                            End If
                        Else
                            End
                        End If
                    Else
                        Console.WriteLine("Failed")
                        End
                    End If

                End If
            End If
        Catch ex As Exception
            ' Exceptions are only printed; the process is not ended here, so the form stays open
            ' after such a failure.
            Console.WriteLine(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            lblLoading.Visible = False
            picProgressLoading.Visible = False
        End Try

    End Sub
End Class
