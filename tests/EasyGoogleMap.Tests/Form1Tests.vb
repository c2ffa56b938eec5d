Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

Public Class Form1Tests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ' The form as the program makes it, with strCommand as Command() would have given it.
    Private Shared Function NewForm(arg As String) As EasyGoogleMap.Form1
        Dim f As New EasyGoogleMap.Form1()
        GetType(EasyGoogleMap.Form1).GetField("strCommand", Flags).SetValue(f, arg)
        Return f
    End Function

    Private Shared Sub Handler(f As Form, name As String)
        GetType(EasyGoogleMap.Form1).GetMethod(name, Flags).Invoke(f, New Object() {f, EventArgs.Empty})
    End Sub

    Private Shared Function Field(f As Form, name As String) As Object
        Return GetType(EasyGoogleMap.Form1).GetField(name, Flags).GetValue(f)
    End Function

    Private Shared Function Ctl(f As Form, name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub EditLineSetsFieldsWindowSizeAndCaptionsFromLanguageFile()
        ' SetLanguage reads the file beside the running exe, which here is the test host.
        Dim lang As String = Path.Combine(Application.StartupPath, "EasyGoogleMap_Lang.xml")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EasyGoogleMap_Lang.xml"), lang, True)
        Try
            Using f = NewForm("Picture|Add Maps|Map_1_2_2024_3_4_5.jpg|150|True|English|Main St|10.5|20.25|9|k|700|500")
                Ctl(f, "btnApply").Text = ""
                f.Text = ""
                Handler(f, "Form1_Load")

                Assert.Equal(150, Field(f, "intDPI"))
                Assert.Equal("English", Field(f, "CurrentLanguage"))
                Assert.Equal({"Main St", "10.5", "20.25", "9"}, {Ctl(f, "txtStreet").Text, Ctl(f, "txtLong").Text, Ctl(f, "txtLat").Text, Ctl(f, "txtZoomLevel").Text})
                Assert.Equal("k", Field(f, "strMapType"))
                Assert.Equal(New Drawing.Size(700, 500), f.Size)
                Assert.Equal("Apply", Ctl(f, "btnApply").Text)
                Assert.Equal("Add Map", f.Text)
            End Using
        Finally
            File.Delete(lang)
        End Try
    End Sub

    <Fact>
    Public Sub ArgumentFieldCountDecidesWhatLoadReads()
        Using f = NewForm("")
            Handler(f, "Form1_Load")
            Assert.Equal(300, Field(f, "intDPI"))
            Assert.False(Field(f, "DownloadingComplete"))
        End Using

        ' A new item: only DPI and language, and the address search starts.
        Using f = NewForm("|||150|False|English")
            Dim size = f.Size
            Handler(f, "Form1_Load")
            Assert.Equal(150, Field(f, "intDPI"))
            Assert.Equal("English", Field(f, "CurrentLanguage"))
            Assert.True(Field(f, "DownloadingComplete"))
            Assert.Equal(size, f.Size)
        End Using

        ' Fewer than six fields: the form opens with its defaults.
        Using f = NewForm("|||150")
            Handler(f, "Form1_Load")
            Assert.Equal(300, Field(f, "intDPI"))
        End Using
    End Sub

    <Fact>
    Public Sub ApplySavesJpegInCurrentFlyerAndPrintsTheLine()
        Dim home As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim folder As String = Path.Combine(home, "Easy Flyer Creator", "CurrentFlyer")
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("SystemDrive", Nothing)
        Environment.SetEnvironmentVariable("HOMEPATH", home)
        Dim out As New StringWriter()
        Dim stdout = Console.Out
        Console.SetOut(out)
        Try
            Dim f = NewForm("|||150|False|English")
            f.Show()
            Ctl(f, "txtStreet").Text = "Main St"
            Dim shot = Ctl(f, "webBrowser1").ClientSize
            Handler(f, "btnApply_Click")

            Dim line() As String = out.ToString().Trim().Split("|"c)
            Assert.Equal(13, line.Length)
            Assert.Equal({"Picture", "Add Maps"}, line.Take(2))
            Assert.Matches("^Map_\d+_\d+_\d{4}_\d+_\d+_\d+\.jpg$", line(2))
            Assert.Equal({"150", "True", "English", "Main St"}, line.Skip(3).Take(4))
            Assert.Equal({f.Width.ToString(), f.Height.ToString()}, line.Skip(11))
            Assert.True(f.IsDisposed)
            Using img = Drawing.Image.FromFile(Path.Combine(folder, line(2)))
                Assert.Equal(ImageFormat.Jpeg, img.RawFormat)
                Assert.Equal(shot, img.Size)
            End Using
        Finally
            Console.SetOut(stdout)
            Directory.Delete(home, True)
        End Try
    End Sub

End Class
