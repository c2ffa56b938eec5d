' Shows a Google map in an embedded browser, set up from a pipe-delimited command line, and
' returns the chosen map to the calling process. Load reads the DPI, language, address,
' coordinates, zoom, map type and form size from the command line, then calls MapIt or MapLatLong
' to navigate. Each completed page load or click on the page calls btnGetCoordinates_Click, which
' reads zoom, map type and coordinates back into the textboxes. On Apply, the form saves a JPEG of
' the browser area, writes one pipe-delimited line to the console and closes. DownloadingComplete
' gates both the parsing and Apply, and strMapType carries the map type between the URL builders
' and the parser.
Imports System.Runtime.InteropServices
Imports System.Text
Public Class Form1

    ''' <summary>
    ''' Starts False, so Apply shows "Invalid Address" until MapIt, MapLatLong or a completed page
    ''' load sets it True; nothing sets it back to False.
    ''' </summary>
    Dim DownloadingComplete As Boolean = False
    Dim FileSize As Long = 0

    ''' <summary>
    ''' Used as the JPEG's resolution and written back as the first settings field; field 3 of the
    ''' command line replaces the default.
    ''' </summary>
    Dim intDPI As Integer = 300
    ''' <summary>
    ''' Holds the whole command-line text, read when the form is constructed; Load strips its quotes
    ''' before splitting.
    ''' </summary>
    Dim strCommand As String = Command()
    ''' <summary>
    ''' Stays Nothing unless field 10 or the page parser sets it; it is sent after "&amp;t=" in both
    ''' URL builders.
    ''' </summary>
    Dim strMapType As String
    Dim CurrentLanguage As String = ""
    ''' <summary>
    ''' Declared WithEvents so that _document_Click fires once DocumentCompleted assigns the loaded
    ''' page.
    ''' </summary>
    Dim WithEvents _document As HtmlDocument
    Dim oldDocument As HtmlDocument
    ''' <summary>
    ''' Hold the size before a resize, so that ResizeEnd can grow or shrink the browser by the
    ''' difference.
    ''' </summary>
    Dim frmWidth As Integer
    Dim frmHeight As Integer
    ''' <summary>
    ''' True while the user drags the border, which stops Form1_Resize from refitting the browser in
    ''' mid-drag.
    ''' </summary>
    Dim frmResizeBegin As Boolean = False

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Removing quotes lets a quoted argument split into clean fields.
        strCommand = strCommand.Replace("""", "")

        If strCommand.Length > 0 Then

            Dim strCommands() As String = strCommand.Split("|")

            ' With fewer than six fields the defaults stay, but a map is still requested below;
            ' fields 0, 1, 2 and 4 are not read.
            If strCommands.Length > 5 Then
                ' At least six fields are needed here, because indexes 3 and 5 are read.
                intDPI = strCommands(3)

                'set the current language
                CurrentLanguage = strCommands(5)
                SetLanguage(strCommands(5))

                ' Indexes up to 10 are read, so at least eleven fields are needed.
                If strCommands.Length > 10 Then

                    ' Fields 6 to 10 are street, longitude, latitude, zoom and map type, the same
                    ' positions that btnApply_Click writes in its output line.
                    txtStreet.Text = strCommands(6)
                    txtLong.Text = strCommands(7)
                    txtLat.Text = strCommands(8)
                    txtZoomLevel.Text = strCommands(9)
                    strMapType = strCommands(10)

                    ' The size before the change is saved first; setting Width and Height converts
                    ' the text to numbers, and a non-numeric field throws.
                    If strCommands.Length > 12 Then
                        frmWidth = Me.Width
                        frmHeight = Me.Height
                        Me.Width = strCommands(11)
                        Me.Height = strCommands(12)

                    End If
                End If

            End If
            ' Or evaluates both sides, so a missing latitude or longitude falls back to mapping by
            ' street address.
            If txtLong.Text = String.Empty Or txtLat.Text = String.Empty Then
                MapIt()
            Else
                MapLatLong()
            End If

        End If

        ' Fixes the top panel at 80 pixels; ResizeEnd restores the same value.
        splitContainer1.SplitterDistance = 80

    End Sub

    Private Sub btnMapIt_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles btnMapIt.Click

        ' The radio buttons decide whether the address or the coordinates drive the map.
        If optAddress.Checked Then
            MapIt()
        Else
            MapLatLong()
        End If

    End Sub

    Private Sub MapIt()

        ' Set before navigating, so Apply is allowed even if the page has not finished loading.
        DownloadingComplete = True
        Try
            Dim strStreetAddress As String = String.Empty
            Dim strLongitude As String = String.Empty
            Dim strLatitude As String = String.Empty
            Dim strCity As String = String.Empty
            Dim strState As String = String.Empty
            Dim strZipCode As String = String.Empty
            Dim strCountry As String = String.Empty
            Dim sbUrl As New StringBuilder

            'Set up the query string based on the address that appears in various textboxes
            '-----------------------------------------------------------------------------
            ' the URL may look like the following in the end
            ' http://maps.google.com/maps?f=q&hl=en&geocode=&q=street+address,+city,+state
            '-----------------------------------------------------------------------------
            sbUrl.Append("http://maps.google.com/maps?f=q&hl=en&geocode=&q=")

            ' Only the street text becomes the query; if it is empty, q is left blank.
            If txtStreet.Text <> String.Empty Then
                ' The text is escaped for the query, with spaces shown as "+".
                strStreetAddress = Uri.EscapeDataString(txtStreet.Text).Replace("%20", "+")
                ' Example: "12 Main St" is escaped to "12%20Main%20St", which becomes
                ' "12+Main+St,+".
                sbUrl.Append(strStreetAddress & ",+")
            End If

            ' Zoom and map type are added without escaping, exactly as typed or parsed.
            sbUrl.Append("&ie=UTF8&s=YOUR_MAP_SIGNATURE&output=embed" & "&z=" & txtZoomLevel.Text.ToString & "&t=" & strMapType)

            ' load the browser control with the google map URL
            webBrowser1.Navigate(sbUrl.ToString())

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Unable to Retrieve Map")
        End Try

    End Sub

    Private Sub btnMapLatLong_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles btnMapLatLong.Click

        MapLatLong()

    End Sub

    Private Sub MapLatLong()

        DownloadingComplete = True

        ' The warning does not stop the method; the URL is still built from whichever value is
        ' present.
        If txtLat.Text = String.Empty Or txtLong.Text = String.Empty Then
            MessageBox.Show("Supply a latitude and longitude value.", "Missing Data")
        End If

        Try

            Dim strLatitude As String = String.Empty
            Dim strLongitude As String = String.Empty
            Dim sbUrl As New StringBuilder

            sbUrl.Append("http://maps.google.com/maps?f=q&hl=en&geocode=&q&ll=")

            ' Example: latitude 40.7 and longitude -74.0 give "ll=40.7,-74.0".
            If txtLat.Text <> String.Empty Then
                strLatitude = txtLat.Text
                sbUrl.Append(strLatitude & ",")
            End If

            If txtLong.Text <> String.Empty Then
                strLongitude = txtLong.Text
                sbUrl.Append(strLongitude)
            End If

            ' This builder also adds sensor=false, which MapIt does not.
            sbUrl.Append("&ie=UTF8&s=YOUR_MAP_SIGNATURE&output=embed" & "&sensor=false" & "&z=" & txtZoomLevel.Text & "&t=" & strMapType)

            ' load the browser control with the google map URL
            webBrowser1.Navigate(sbUrl.ToString())

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error")
        End Try

    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click

        If DownloadingComplete Then

            ' Reads the page again before capture, so the output line has the zoom, type and
            ' coordinates of the map now shown.
            btnGetCoordinates_Click(sender, e)

            ' The date and time parts are not zero-padded, and names only differ from one second
            ' to the next.
            Dim strMapName As String = "Map_" & DateTime.Now.Month & "_" & DateTime.Now.Day & "_" & DateTime.Now.Year & "_" & DateTime.Now.Hour & "_" & DateTime.Now.Minute & "_" & DateTime.Now.Second & ".jpg"
            ' If the capture fails, the method leaves before writing to the console or closing, so
            ' the caller gets no output line.
            Try
                CaptureImage(strMapName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Add Map")
                Exit Sub
            End Try

            Dim strSettings As String = intDPI & "|" & "True" & "|" & CurrentLanguage & "|" & txtStreet.Text & "|" & txtLong.Text & "|" & txtLat.Text & "|" & txtZoomLevel.Text & "|" & strMapType & "|" & Me.Width & "|" & Me.Height
            ' The line has thirteen fields, e.g. Picture|Add
            ' Maps|name|300|True|lang|street|long|lat|zoom|type|w|h, with the same indexes that
            ' Form1_Load reads.
            Console.WriteLine("Picture" & "|" & "Add Maps" & "|" & strMapName & "|" & strSettings)

            Me.Close()
        Else
            MessageBox.Show("Invalid Address", "Add Map")
        End If

    End Sub

    Private Sub CaptureImage(ByVal strMapFileName As String)

        Dim rctRectangle As Rectangle = webBrowser1.ClientRectangle

        ' The bitmap matches the browser's client size; SetResolution only changes the DPI
        ' metadata, not the pixel count.
        Using bmpCapture As New Bitmap(webBrowser1.ClientRectangle.Width, webBrowser1.ClientRectangle.Height)
            bmpCapture.SetResolution(CSng(intDPI), CSng(intDPI))
            Using grpPictureGraphics As Graphics = Graphics.FromImage(bmpCapture)
                ' CopyFromScreen takes pixels from the screen, so the browser must be visible and
                ' not covered when Apply runs.
                grpPictureGraphics.CopyFromScreen(webBrowser1.PointToScreen(New Point(0, 0)), New Point(0, 0), New Size(webBrowser1.Width, webBrowser1.Height))
            End Using

            ' The target folder must already exist; any failure is passed on to the caller.
            bmpCapture.Save(Environment.GetEnvironmentVariable("SystemDrive") & Environment.GetEnvironmentVariable("HOMEPATH") & "/Easy Flyer Creator/CurrentFlyer/" + strMapFileName, System.Drawing.Imaging.ImageFormat.Jpeg)
        End Using

    End Sub

    Private Sub webBrowser1_DocumentCompleted(ByVal sender As Object, _
                                              ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) _
                                              Handles webBrowser1.DocumentCompleted
        Try
            ' DocumentCompleted can fire once per frame; the ReadyState check waits until the
            ' whole page has loaded.
            If webBrowser1.ReadyState = WebBrowserReadyState.Complete Then

                DownloadingComplete = True
                ' Assigning the page to the WithEvents field connects _document_Click.
                _document = webBrowser1.Document
                btnGetCoordinates_Click(Nothing, Nothing)

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clicking on the map, for example to pan or zoom, copies the new values into the textboxes.
    ''' </summary>
    Private Sub _document_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles _document.Click
        Try
            btnGetCoordinates_Click(Nothing, Nothing)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any failure while parsing, such as a missing INPUT element or a string too short for
    ''' Substring, is swallowed and leaves the textboxes as they were.
    ''' </summary>
    Private Sub btnGetCoordinates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetCoordinates.Click

        'This is used to parse the returning google query into the individual values
        Try

            If DownloadingComplete Then

                Dim strTagValue As String = Nothing

                oldDocument = webBrowser1.Document
                ' Reads the HTML of the second INPUT element, drops its first 42 characters and
                ' its last character, then splits the rest on ";".
                If oldDocument.Body.GetElementsByTagName("INPUT")(1).OuterHtml.Length > 42 Then

                    strTagValue = oldDocument.Body.GetElementsByTagName("INPUT")(1).OuterHtml.Substring(42)
                    strTagValue = strTagValue.Substring(0, strTagValue.Length - 1)
                    Dim strTagValFields() As String = strTagValue.Split(";")
                    ' Two characters from position 2 of field 3 form the zoom; a "&" is removed,
                    ' so "7&" becomes "7".
                    txtZoomLevel.Text = strTagValFields(3).ToString.Substring(2, 2)
                    txtZoomLevel.Text = txtZoomLevel.Text.Replace("&", "")
                    strMapType = strTagValFields(2).ToString.Substring(2, 1).Replace("&", "")

                    'get longitude and latitude
                    Dim strGeo As String = strTagValue.Substring(3, 19)
                    ' Nineteen characters from position 3 are split on the comma into latitude and
                    ' longitude text.
                    Dim strGeoCoord() As String = strGeo.Split(",")

                    'get latitude and longitude string values
                    Dim strLatitude As String = strGeoCoord(0)
                    Dim strLongitude As String = strGeoCoord(1)

                    'set latitude and longitude values
                    txtLat.Text = Val(strLatitude.Replace("&", ""))
                    ' Val reads the leading number and returns 0 if there is none, so bad text
                    ' shows as 0.
                    txtLong.Text = Val(strLongitude.Replace("&", ""))

                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtStreet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStreet.KeyDown

        ' Pressing Enter in the street box maps the address, whichever radio button is selected.
        If e.KeyCode = Keys.Enter Then btnMapIt_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Only the inputs for the chosen mode stay enabled.
    ''' </summary>
    Private Sub optAddress_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optAddress.CheckedChanged

        If optAddress.Checked Then
            txtStreet.Enabled = True
            txtLat.Enabled = False
            txtLong.Enabled = False
        End If

    End Sub

    Private Sub optLatitude_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optLatitude.CheckedChanged

        If optLatitude.Checked Then
            txtStreet.Enabled = False
            txtLat.Enabled = True
            txtLong.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Saves the size before the drag starts.
    ''' </summary>
    Private Sub Form1_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        frmResizeBegin = True
        frmWidth = Me.Width
        frmHeight = Me.Height
    End Sub

    Private Sub Form1_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        splitContainer1.SplitterDistance = 80
        frmResizeBegin = False
        ' Example: if the form grows from 800 to 900 pixels wide, the browser becomes 100 pixels
        ' wider.
        webBrowser1.Width = webBrowser1.Width + (Me.Width - frmWidth)
        webBrowser1.Height = webBrowser1.Height + (Me.Height - frmHeight)
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Outside a drag, for example when maximizing or when Load sets the size, the browser is
        ' fitted to the lower panel.
        If Not frmResizeBegin Then
            webBrowser1.Width = splitContainer1.Panel2.Width
            webBrowser1.Height = splitContainer1.Panel2.Height
        End If
    End Sub

    Private Sub SetLanguage(ByVal CurrentLanguage As String)

        'set the application Language
        Dim tblAppLanguages As New DataSet("tblAppLanguages")

        ' If the language file is missing, the designer's texts stay.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\EasyGoogleMap_Lang.xml") = True Then
            tblAppLanguages.ReadXml(Application.StartupPath & "\EasyGoogleMap_Lang.xml")

            'Set text specific to chosen language
            For Each myDRV As DataRow In tblAppLanguages.Tables("tblAppLanguages").Rows()
                ' Every row whose Language matches is applied, so a later row overwrites an
                ' earlier one; a DBNull column keeps that control's current text.
                If myDRV("Language") = CurrentLanguage Then

                    'Set the language for text on this form
                    If IsDBNull(myDRV("btnMapIt")) = False Then btnMapIt.Text = myDRV("btnMapIt")
                    If IsDBNull(myDRV("btnApply")) = False Then btnApply.Text = myDRV("btnApply")
                    If IsDBNull(myDRV("optAddress")) = False Then optAddress.Text = myDRV("optAddress")
                    If IsDBNull(myDRV("optLatitude")) = False Then optLatitude.Text = myDRV("optLatitude")
                    If IsDBNull(myDRV("lblLongitude")) = False Then lblLongitude.Text = myDRV("lblLongitude")
                    If IsDBNull(myDRV("Title")) = False Then Me.Text = myDRV("Title") 'Application Name

                End If


            Next

        End If

        'clean up
        tblAppLanguages.Dispose()
        tblAppLanguages = Nothing

    End Sub

End Class
