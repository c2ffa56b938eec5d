Imports System.Configuration
Imports BarcodeAddon

''' <summary>The plugin's jobs through frmBarcode's and frmConfig's own handlers.</summary>
Public Class FrmBarcodeTests

    Const NewItem As String = "|||300|False|English"

    ''' <summary>Starts the form as the program does: the command line, then Load.</summary>
    Private Shared Function Start(ByVal line As String) As frmBarcode
        Dim f As New frmBarcode
        GetType(frmBarcode).GetField("strCommand", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, line)
        Handle(f, "frmBarcode_Load")
        Return f
    End Function

    Private Shared Sub Handle(ByVal f As Form, ByVal handler As String)
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Function Ctl(ByVal f As Form, ByVal name As String) As Object
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Runs action, closing each message box it shows; returns their texts.</summary>
    Private Shared Function Messages(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(o) o.GetType().Name = "MessageBoxForm").ToList()
                        texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                        box.Close()
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    Private Shared Function Settings() As ApplicationSettingsBase
        Return CType(GetType(frmBarcode).Assembly.GetType("BarcodeAddon.My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
    End Function

    <Fact>
    Public Sub SimpleBarcodePreviewDrawsTheTextAsCode39Bars()
        Dim f = Start(NewItem)
        Ctl(f, "optsimpleBarcodes").Checked = True
        Ctl(f, "txtText").Text = "HELLO"
        Ctl(f, "cboSize").Text = "48"
        Assert.Empty(Messages(Sub() Handle(f, "btnPreview_Click")))

        Dim image As Bitmap = Ctl(f, "picResult").Image
        Assert.Equal(300.0F, image.HorizontalResolution)
        ' *HELLO* is 7 Code 39 characters of 5 bars each; text in a fallback font crosses far fewer strokes.
        Dim bars = 0, dark = False
        For x = 0 To image.Width - 1
            Dim d = image.GetPixel(x, image.Height \ 2).A > 128
            If d And Not dark Then bars += 1
            dark = d
        Next
        Assert.InRange(bars, 30, 40)
    End Sub

    <Fact>
    Public Sub SwitchingToQrClearsTheOldPreviewAndPreviewsVersion7AtTheScale()
        Dim f = Start(NewItem)
        Ctl(f, "optsimpleBarcodes").Checked = True
        Ctl(f, "txtText").Text = "HELLO"
        Handle(f, "btnPreview_Click")
        Ctl(f, "OptQRCodes").Checked = True
        Assert.Null(Ctl(f, "picResult").Image)

        Ctl(f, "txtText").Text = "HELLO"
        Ctl(f, "cboSize").SelectedIndex = 3
        Dim image As Image = Ctl(f, "picResult").Image
        ' Version 7 is 45 modules, plus a 4-module quiet zone on each side, at scale 4.
        Assert.Equal((45 + 8) * 4, image.Width)
        Assert.Equal(300.0F, image.HorizontalResolution)
    End Sub

    <Fact>
    Public Sub TagPreviewCreatesTheTagInTheSavedCategoryThenUpdatesIt()
        Dim service = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TagService.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            Assert.StartsWith("Tag service listening", service.StandardOutput.ReadLine())
            Dim f = Start(NewItem)
            Ctl(f, "optMsTag").Checked = True
            Ctl(f, "txtInput").Text = "http://example.org/flyer"
            ' The first preview finds no tag, so it is created; the second updates it.
            Assert.Empty(Messages(Sub() Handle(f, "btnPreview_Click")))
            Assert.Equal(225, Ctl(f, "picResult").Image.Width)
            Assert.Empty(Messages(Sub() Handle(f, "btnPreview_Click")))

            Dim png = New BarcodeAddon.TagService.MIBPContractClient().GetBarcode(New BarcodeAddon.TagService.UserCredential, Settings()("strCategory"), Ctl(f, "txtTitle").Text, BarcodeAddon.TagService.ImageTypes.png, 1.0F, BarcodeAddon.TagService.DecorationType.HCCBRP_DECORATION_NONE, False)
            Assert.Equal(300, Image.FromStream(New IO.MemoryStream(png)).Width)
        Finally
            If Not service.HasExited Then service.Kill()
            service.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub ApplySavesThePreviewAndPrintsTheEditLineItWasStartedWith()
        Dim home = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(home, "Easy Flyer Creator", "CurrentFlyer")).FullName
        Environment.SetEnvironmentVariable("SystemDrive", "")
        Environment.SetEnvironmentVariable("HOMEPATH", home)
        Dim stdout = Console.Out, output As New IO.StringWriter
        Try
            Dim f = Start("Picture|Add Barcode|Barcode1_2_2026_3_4_5.png|300|False|English|QRCodes|HELLO|2||||||False")
            Console.SetOut(output)
            Handle(f, "btnApply_Click")
        Finally
            Console.SetOut(stdout)
        End Try

        Dim fields = output.ToString().Trim().Split("|"c)
        Assert.Equal("Picture|Add Barcode", String.Join("|", fields, 0, 2))
        Assert.Matches("^Barcode\d+_\d+_\d{4}_\d+_\d+_\d+\.png$", fields(2))
        Assert.Equal("300|False|English|QRCodes|HELLO|2||||||False", String.Join("|", fields, 3, fields.Length - 3))
        Using saved = Image.FromFile(IO.Path.Combine(folder, fields(2)))
            Assert.Equal((45 + 8) * 2, saved.Width)
        End Using
        IO.Directory.Delete(home, True)
    End Sub

    <Fact>
    Public Sub ATagsEditLineKeepsItsTitle()
        Dim f As frmBarcode = Nothing
        Messages(Sub() f = Start("Picture|Add Barcode|Tag1_2_2026_3_4_5.png|300|False|English|MsTag|||Flyer Tag|http://example.org/flyer|2|||False"))
        Assert.Equal("Flyer Tag", Ctl(f, "txtTitle").Text)
    End Sub

    <Fact>
    Public Sub PreviewWithAnEmptyTextOrTitleShowsItsMessage()
        ' (Size: under Mono the DropDownList keeps its first item's text with no item selected, so it is never empty.)
        Dim f = Start(NewItem)
        Ctl(f, "optsimpleBarcodes").Checked = True
        Assert.Equal({"Text must not be empty."}, Messages(Sub() Handle(f, "btnPreview_Click")))
        Ctl(f, "optMsTag").Checked = True
        Ctl(f, "txtInput").Text = "free text"
        Ctl(f, "txtTitle").Text = ""
        Assert.Equal({"Title must not be empty."}, Messages(Sub() Handle(f, "btnPreview_Click")))
        Assert.Null(Ctl(f, "picResult").Image)
        ' A text longer than a version 7 code holds can't be previewed, and says so.
        Ctl(f, "OptQRCodes").Checked = True
        Ctl(f, "txtText").Text = New String("x"c, 200)
        Assert.Single(Messages(Sub() Handle(f, "btnPreview_Click")))
        Assert.Null(Ctl(f, "picResult").Image)
    End Sub

    <Fact>
    Public Sub ConfigurationSavesTheAccessTokenAndCategory()
        Try
            Dim c As New frmConfig
            Handle(c, "frmConfig_Load")
            Ctl(c, "txtAccessToken").Text = "token-7"
            Ctl(c, "txtCategory").Text = "Flyers"
            Handle(c, "btnSave_Click")
            Settings().Reload()
            Assert.Equal("token-7", Settings()("strAccessToken"))
            Assert.Equal("Flyers", Settings()("strCategory"))
        Finally
            Settings().Reset()
        End Try
    End Sub
End Class
