Imports System.Reflection
Imports Ionic.Zip

' One test starts FlyerConvertor.exe, which is single-instance: no two starts may overlap.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ConvertorTests
    Implements IDisposable

    Private ReadOnly Work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "fc-" & Guid.NewGuid().ToString("N"))).FullName
    Private ReadOnly NewFlyer As String = Path.Combine(Application.StartupPath, "Easy Flyer Creator", "NewFlyer")

    ' The form works under the test host's own folder: leave nothing there.
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Work, True)
        If Directory.Exists(Path.Combine(Application.StartupPath, "Easy Flyer Creator")) Then Directory.Delete(Path.Combine(Application.StartupPath, "Easy Flyer Creator"), True)
    End Sub

    ' An old-format template: a zip holding 1.xml (dsAlbumPage/tblAlbumPage) with a BGImage row, one row per
    ' name ("p..." rows name a picture file "<name>.png"), and the image files, all under folder.
    Private Function MakeFly(name As String, objNames As String(), Optional folder As String = "", Optional leaveOut As String = "") As String
        Dim ds As New dsAlbumPage
        Dim files As New List(Of String) From {"bg.png"}
        ds.Tables(0).Rows.Add(AddRow(ds, "BGImage", "bg.png"))
        For Each n In objNames
            If n.StartsWith("p") Then files.Add(n & ".png")
            ds.Tables(0).Rows.Add(AddRow(ds, n, If(n.StartsWith("p"), n & ".png", "")))
        Next
        Dim target = Path.Combine(Work, name)
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        Using zip As New ZipFile, xml As New MemoryStream
            ds.WriteXml(xml)
            zip.AddEntry(folder & "1.xml", xml.ToArray())
            For Each f In files.Where(Function(x) x <> leaveOut)
                Using bmp As New Bitmap(2, 2), png As New MemoryStream
                    bmp.Save(png, Imaging.ImageFormat.Png)
                    zip.AddEntry(folder & f, png.ToArray())
                End Using
            Next
            zip.Save(target)
        End Using
        Return target
    End Function

    Private Function AddRow(ds As dsAlbumPage, objName As String, imagePath As String) As DataRow
        Dim r = ds.Tables(0).NewRow()
        r("objName") = objName : r("objImagePath") = imagePath : r("objShadowDirection") = "Hello"
        r("objTemplateSize") = "Letter" : r("objTemplateZoomFactor") = "1"
        Return r
    End Function

    ' What the user does: pick File or Directory, Browse (which fills the text box and TemplateFilesName), Convert.
    Private Function ConvertInForm(source As String, folderMode As Boolean, Optional form As frmTemplateConvertor = Nothing) As frmTemplateConvertor
        If form Is Nothing Then form = New frmTemplateConvertor
        CType(form.Controls.Find(If(folderMode, "optDirectory", "optFile"), True)(0), RadioButton).Checked = True
        form.Controls.Find("txtSourceTemplate", True)(0).Text = source
        If Not folderMode Then form.TemplateFilesName = Path.GetFileName(source)
        form.GetType().GetMethod("cmdConvertor_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {Nothing, EventArgs.Empty})
        Return form
    End Function

    Private Sub AssertConverted(file As String, labels As String(), images As String())
        Dim ds As New NewDataSet
        ds.ReadXml(file)
        Dim names = Function(t As String) ds.Tables(t).Rows.Cast(Of DataRow).Select(Function(r) r("ControlName").ToString)
        Assert.Equal(labels, names("Label"))
        Assert.Equal(images, names("Image"))
        Dim data = ds.Tables("Image").Rows.Cast(Of DataRow).Select(Function(r) r("ImageData")).Concat({ds.Tables("Flyer").Rows(0)("BackgroundImageData")})
        For Each b64 In data
            Assert.Equal(2, Image.FromStream(New MemoryStream(Convert.FromBase64String(b64.ToString))).Width)
        Next
    End Sub

    <Fact>
    Public Sub CommandLineJobPrintsDoneAndWritesTheNewFormat()
        Dim target = Path.Combine(Work, "new.fly")
        Dim psi As New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}|{2}""", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FlyerConvertor.exe"), MakeFly("old.fly", {"lbl1", "pic1"}), target))
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Using p = Process.Start(psi)
            Assert.Equal("Done", p.StandardOutput.ReadToEnd().Trim())
            p.WaitForExit()
        End Using
        AssertConverted(target, {"lbl1"}, {"pic1"})
    End Sub

    <Fact>
    Public Sub GuiFileWritesToNewFlyerUnderItsOwnName()
        Dim form = ConvertInForm(MakeFly("one.fly", {"lbl1", "pic1"}), False)
        Assert.StartsWith("Template Has converted Successfully", form.Controls.Find("lblNewTemplatePath", True)(0).Text)
        AssertConverted(Path.Combine(NewFlyer, "one.fly"), {"lbl1"}, {"pic1"})
    End Sub

    <Fact>
    Public Sub GuiFolderConvertsEveryFlyBelowIt()
        MakeFly("a.fly", {"lbl1"})
        MakeFly(Path.Combine("sub", "b.fly"), {"pic1"})
        ConvertInForm(Work, True)
        AssertConverted(Path.Combine(NewFlyer, "a.fly"), {"lbl1"}, {})
        AssertConverted(Path.Combine(NewFlyer, "b.fly"), {}, {"pic1"})
    End Sub

    <Fact>
    Public Sub ASecondFolderRunConvertsOnlyItsOwnFilesAndReportsOneThatFails()
        Dim form = ConvertInForm(Path.GetDirectoryName(MakeFly(Path.Combine("one", "a.fly"), {"lbl1"})), True)
        File.Delete(Path.Combine(NewFlyer, "a.fly"))
        MakeFly(Path.Combine("two", "b.fly"), {"lbl1"})
        File.WriteAllText(Path.Combine(Work, "two", "c.fly"), "not a template")
        ConvertInForm(Path.Combine(Work, "two"), True, form)
        Assert.False(File.Exists(Path.Combine(NewFlyer, "a.fly")))
        Assert.StartsWith("Template Has Failed to convert", form.Controls.Find("lblNewTemplatePath", True)(0).Text)
    End Sub

    <Fact>
    Public Sub OnlyLowercaseLRowsAndPlainPRowsAreKept()
        ConvertInForm(MakeFly("sort.fly", {"lbl1", "Lbl2", "pic1", "pic1_Shade", "pic1_Border", "txt1"}), False)
        AssertConverted(Path.Combine(NewFlyer, "sort.fly"), {"lbl1"}, {"pic1"})
    End Sub

    <Fact>
    Public Sub MissingPictureIsReportedAndTheRestWritten()
        Dim report As String = Nothing
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms
                                            ' Mono's MessageBox form keeps its text in msgbox_text.
                                            report = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                            box.Close()
                                            Exit For
                                        Next
                                    End Sub
            closer.Start()
            ConvertInForm(MakeFly("miss.fly", {"lbl1", "pic1", "pic2"}, leaveOut:="pic2.png"), False)
        End Using
        Assert.Contains("pic2.png", report)
        AssertConverted(Path.Combine(NewFlyer, "miss.fly"), {"lbl1"}, {"pic1"})
    End Sub

    <Fact>
    Public Sub NestedTemplateFilesAreCopiedUp()
        ConvertInForm(MakeFly("deep.fly", {"lbl1", "pic1"}, "Documents and Settings/u/Temp/"), False)
        AssertConverted(Path.Combine(NewFlyer, "deep.fly"), {"lbl1"}, {"pic1"})
        Assert.False(Directory.Exists(Path.Combine(Application.StartupPath, "Easy Flyer Creator", "CurrentFlyer", "Documents and Settings")))
    End Sub
End Class
