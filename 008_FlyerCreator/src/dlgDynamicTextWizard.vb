' Lets the user pick a recipient list and one of its fields as a mail-merge placeholder. A file
' chosen through BrowseORchoose, or the stored path reopened on load in EditMode, goes to
' OpenDataSource. By extension, OpenDataSource either reads a delimited text file into
' dtTextRecipients or lists the tables of an Access, Excel, data-link or Outlook source through
' GetTablesList and the frmSelectTable picker. ShowRecipients then loads the chosen table into
' dtRecipients and dtRecipientsCopy, binds it to the grid of frmMailMergeRecipients and fills
' lstBoxMergeFields with its column captions. Path, table name, source name and source type live
' in shared variables that each step reads from the one before, so strDataSourceType must be set
' before ShowRecipients runs; OK_Button_Click finally writes the chosen field as <<Field>> into
' frmMain with a path|table|field string.
Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Data.Odbc

Public Class dlgDynamicTextWizard
    ''' <summary>
    ''' When True, the dialog reopens the source stored in strDataSourcePath on load, skips the
    ''' table picker for database sources, fills frmMain.txtUpdateText instead of txtText, and
    ''' updates the data description rather than opening the recipients form.
    ''' </summary>
    Public EditMode As Boolean
    ''' <summary>
    ''' Holds the OLE DB connection string of a data-link source: GetTablesList sets it from the
    ''' .udl file or rebuilds it after the ODBC fallback, and ShowRecipients opens the ".udl"
    ''' connection with it.
    ''' </summary>
    Private TextLine As String = ""
    ''' <summary>
    ''' The recipients read from a text or CSV file, for ShowRecipients.
    ''' </summary>
    Private dtTextRecipients As DataTable

#Region "Page load/unload handlers"
    Private Sub dlgDynamicTextWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If EditMode Then
            ' A new dialog loads nothing; only in EditMode is the stored source reopened, through
            ' the same extension dispatch as a browsed file, and GetTablesList then reuses the
            ' stored strDataTableName without asking.
            OpenDataSource(strDataSourcePath)
        End If
    End Sub

#End Region


#Region "Mail merge fields handlers"

    Private Sub lstBoxMergeFields_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstBoxMergeFields.DoubleClick
        ' Double-clicking a field accepts it exactly as the OK button does.
        OK_Button_Click(sender, e)
    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' With nothing selected the click only selects the first field, if there is one, and
        ' leaves the dialog open, so a second click accepts that field.
        If lstBoxMergeFields.SelectedItems.Count > 0 Then
            Me.DialogResult = DialogResult.OK
            If Not EditMode Then
                ' The field name is wrapped in double angle brackets, e.g. selecting City gives
                ' "<<City>>".
                frmMain.txtText.Text = "<<" & lstBoxMergeFields.SelectedItem & ">>"
            Else
                frmMain.txtUpdateText.Text = "<<" & lstBoxMergeFields.SelectedItem & ">>"
            End If
            ' Pipe-separated record of where the field came from, e.g. "Sales.mdb|Customers|City"
            ' for path Sales.mdb, table Customers and field City.
            frmMain.SubTypeParameters = strDataSourcePath & "|" & strDataTableName & "|" & lstBoxMergeFields.SelectedItem
            Me.Close()
        Else
            If lstBoxMergeFields.Items.Count > 0 Then
                lstBoxMergeFields.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Closes without touching frmMain, so no field or parameters are written.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub rdbtnUseAnExistingList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbtnUseAnExistingList.CheckedChanged
        lblSelectedTypeDesc.Text = LanguageKeyWords.objUseExistList
        lblSelectedTypeDetail.Text = LanguageKeyWords.objSelNameFromFile
        ' The button's look depends on whether a list has already been loaded, which
        ' ShowRecipients signals by filling lblDataDesc.
        If lblDataDesc.Text = "" Then
            btnBrowseOrChoose.Text = LanguageKeyWords.objBrowse
            ' Tag values are matched as literal strings in BrowseORchoose, so they must stay
            ' identical to the strings tested there; the Text is the translated caption and is
            ' never compared.
            btnBrowseOrChoose.Tag = "Browse"
            ' Widths are fixed per caption: 72 for the short browse text, 139 for the longer
            ' "select a different list" text.
            btnBrowseOrChoose.Width = 72
        Else
            btnBrowseOrChoose.Text = LanguageKeyWords.objSelDiffList
            btnBrowseOrChoose.Tag = "Select a different list..."
            btnBrowseOrChoose.Width = 139
        End If
    End Sub

    Private Sub rdbtnSelectOutlookContacts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbtnSelectOutlookContacts.CheckedChanged
        lblSelectedTypeDesc.Text = LanguageKeyWords.objSelOutlookCont
        lblSelectedTypeDetail.Text = LanguageKeyWords.objSelOutlookNames
        ' Switches the same button to the Outlook path: any Tag other than the two list values
        ' makes BrowseORchoose read the Outlook contacts.
        btnBrowseOrChoose.Text = LanguageKeyWords.objSelContactFolder
        btnBrowseOrChoose.Tag = "Choose Contacts Folder"
        btnBrowseOrChoose.Width = 152
    End Sub

    Private Sub btnBrowseOrChoose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseOrChoose.Click
        BrowseORchoose()
    End Sub

    Sub BrowseORchoose()
        ' Dispatches on btnBrowseOrChoose.Tag rather than on the radio buttons, so the Tag last
        ' set by a CheckedChanged handler or by ShowRecipients decides the action.
        If btnBrowseOrChoose.Tag = "Browse" Or btnBrowseOrChoose.Tag = "Select a different list..." Then
            DlgOpenDataFile.Title = LanguageKeyWords.objSelDataSource
            ' Starts in a "My Data Sources" folder under the user's Documents folder.
            DlgOpenDataFile.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\My Data Sources"
            DlgOpenDataFile.Filter = "All Data Sources (*.mdb; *.mde; *.udl; *.xls; *.xlsx; *.rtf; *. doc; *.txt; *.prn; *.csv; *.tab; *.asc; *.pab)|*.mdb; *.mde; *.udl; *.dsn; *.xls; *.xlsx; *.rtf; *. doc; *.txt; *.prn; *.csv; *.tab; *.asc; *.pab|Access Database (*.mdb; *.mde)|*.mdb; *.mde|Microsoft Office Address Lists (*.mdb)|*.mdb|Microsoft Data Links (*.udl)|*.udl|Excel Files (*.xls)|*.xls|Rich Text Format (*.rtf)|*.rtf|Word Documents (*.doc)|*.doc|Text Files (*.txt; *.prn; *.csv; *.tab; *.asc)|*.txt; *.prn; *.csv; *.tab; *.asc|Outlook Personal Address Books (*.pab)|*.pab"
            ' Cleared first so that a cancelled dialog leaves an empty name and nothing is opened.
            DlgOpenDataFile.FileName = ""
            DlgOpenDataFile.ShowDialog()
            If Not DlgOpenDataFile.FileName = "" Then
                OpenDataSource(DlgOpenDataFile.FileName)
            End If
        Else
            ' The pseudo-extension "OutlookContacts" selects the Outlook branch of GetTablesList;
            ' the file name passed alongside is not read by that branch.
            Dim FileExt As String = "OutlookContacts"
            Try
                GetTablesList(DlgOpenDataFile.FileName, FileExt)
            Catch ex As Exception
                MessageBox.Show(ex.Message, LanguageKeyWords.ProductName & " MM01", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Sub OpenDataSource(ByVal DataSourcePath As String)
        ' FileInfo.Extension includes the leading dot, e.g. "Sales.mdb" gives ".mdb"; the
        ' comparisons below are exact, so other extensions or other letter case only record the
        ' name and path.
        Dim FileExt As String = My.Computer.FileSystem.GetFileInfo(DataSourcePath).Extension
        ' strDataSourceName is later shown in lblDataDesc; strDataSourcePath is read by
        ' ShowRecipients and OK_Button_Click.
        strDataSourceName = My.Computer.FileSystem.GetFileInfo(DataSourcePath).Name
        strDataSourcePath = DataSourcePath
        If FileExt = ".mdb" Or FileExt = ".mde" Or FileExt = ".accdb" Or FileExt = ".accde" Or FileExt = ".xls" Or FileExt = ".xlsx" Or FileExt = ".udl" Then
            Try
                ' Errors from opening the database or from building the picker grid surface here
                ' as an MM02 message, while strDataSourcePath already holds the new path.
                GetTablesList(DataSourcePath, FileExt)
            Catch ex As Exception
                MessageBox.Show(ex.Message, LanguageKeyWords.ProductName & " MM02", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        ElseIf FileExt = ".csv" Then
            ' Text files have no tables, so the containing folder's name is stored as
            ' strDataTableName; it later appears in lblDataDesc and in the SubTypeParameters
            ' string.
            strDataTableName = My.Computer.FileSystem.GetFileInfo(DataSourcePath).DirectoryName
            ' Must be set before the parse, because txtTab2DataTable ends in ShowRecipients, which
            ' picks its branch from strDataSourceType.
            strDataSourceType = FileExt
            ' Comma-delimited, and the first line is read as data, so the columns are named F1,
            ' F2, ...
            CSV2DataTable(False)
        ElseIf FileExt = ".txt" Or FileExt = ".tab" Or FileExt = ".doc" Then
            strDataTableName = My.Computer.FileSystem.GetFileInfo(DataSourcePath).DirectoryName
            strDataSourceType = FileExt
            ' .txt, .tab and .doc files are all read as tab-delimited text with no header line.
            txtTab2DataTable(strDataSourcePath, ControlChars.Tab, False)
        End If
    End Sub

    ''' <summary>
    ''' Reads the comma-separated file at strDataSourcePath as the recipients list.
    ''' </summary>
    Friend Sub CSV2DataTable(ByVal FirstRowIsHeader As Boolean)
        txtTab2DataTable(strDataSourcePath, ","c, FirstRowIsHeader)
    End Sub

    ''' <summary>
    ''' Reads a delimited text file as the recipients list, one recipient a line; a field in double
    ''' quotes may hold the delimiter. With FirstRowIsHeader the first line names the columns,
    ''' otherwise they are F1, F2, ... as the OLE DB text driver names them.
    ''' </summary>
    Friend Sub txtTab2DataTable(ByVal DataSourcePath As String, ByVal Delimiter As Char, ByVal FirstRowIsHeader As Boolean)
        ' A new table on each call, so a reload never mixes rows from an earlier file.
        dtTextRecipients = New DataTable("SelectedTable")
        Using parser As New FileIO.TextFieldParser(DataSourcePath)
            parser.SetDelimiters(Delimiter)
            ' Lets a quoted field contain the delimiter, e.g. the line "Smith, John",Leeds gives
            ' two fields.
            parser.HasFieldsEnclosedInQuotes = True
            ' Only the first line read can be a header; isHeader is cleared after every line.
            Dim isHeader As Boolean = FirstRowIsHeader
            While Not parser.EndOfData
                Dim fields As String() = parser.ReadFields()
                ' Columns grow to the widest line seen so far: lines of 2 then 3 fields give F1
                ' and F2, then F3 on the second line, and the first row holds DBNull in F3. With a
                ' header of 2 names, a later 3-field line adds F3. Starting at the current column
                ' count means existing columns are never renamed.
                For i As Integer = dtTextRecipients.Columns.Count To fields.Length - 1
                    ' Repeated header text makes Columns.Add throw, since column names in a
                    ' DataTable must be unique.
                    dtTextRecipients.Columns.Add(If(isHeader, fields(i), "F" & (i + 1)))
                Next
                ' The header line supplies names only and never becomes a recipient row.
                If Not isHeader Then dtTextRecipients.Rows.Add(fields)
                isHeader = False
            End While
        End Using
        ' With PageLoad False this opens the recipients form outside EditMode and updates the data
        ' description inside it.
        ShowRecipients(False)
    End Sub

    Private Sub btnEditRecipientList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditRecipientList.Click
        ' Reopens the recipients grid for the list already loaded; within this dialog the group
        ' box is enabled again in ShowRecipients.
        GrpSelectRecipients.Enabled = False
        ' Mono's modal loop disabled the window of this form, kept hidden since an earlier visit, with the
        ' other windows when this dialog opened; setting Enabled anew enables that window again.
        frmMailMergeRecipients.Enabled = False
        frmMailMergeRecipients.Enabled = True
        ' Show, not ShowDialog, so this dialog stays open while the list is edited.
        frmMailMergeRecipients.Show()
    End Sub

    ''' <summary>
    ''' Builds DtSchema, the list of tables in the source, and shows it in frmSelectTable; for a
    ''' .udl file it may rewrite FileExt, strDataSourcePath and TextLine to point at the underlying
    ''' Access or Excel file.
    ''' </summary>
    Private Sub GetTablesList(ByVal DataFileName As String, ByVal FileExt As String)
        Dim Contact As String
        Dim ContactOrg As String

        Dim DtSchema As New DataTable

        If FileExt = ".udl" Then
            Dim myConnection As New OleDb.OleDbConnection
            Dim UDLfile As String = DataFileName
            If (File.Exists(UDLfile)) Then
                'Open UDL file to read
                Dim DataLink As StreamReader = New StreamReader(UDLfile)
                ' Every line overwrites TextLine, so the connection string is the file's last
                ' line; an empty file leaves TextLine as it was.
                While DataLink.Peek <> -1
                    TextLine = DataLink.ReadLine
                End While
                DataLink.Close()
                DataLink.Dispose()
            Else
                ' If the .udl file does not exist, the method returns quietly with no message and
                ' no picker.
                Exit Sub
            End If

            'Open OLE DB connection
            Try
                strDataSourceType = FileExt
                myConnection.ConnectionString = TextLine
                myConnection.Open()
                ' The fourth restriction is TABLE_TYPE, so only user tables are listed, not views
                ' or system tables.
                DtSchema = myConnection.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
                myConnection.Close()
            Catch ex As Exception
                ' Only this one provider error is handled; any other failure here is swallowed and
                ' leaves DtSchema as it was.
                If ex.Message.StartsWith("The .Net Framework Data Provider for OLEDB (System.Data.OleDb) does not support the Microsoft OLE DB Provider for ODBC Drivers (MSDASQL). Use the .Net Framework Data Provider for ODBC (System.Data.Odbc)") Then
                    Dim Contents As String
                    Dim ArrayMessage As String() = Nothing  'To hold UDL file content
                    Dim Dsn As String
                    Dim reader As StreamReader = File.OpenText(UDLfile)
                    Contents = reader.ReadToEnd()
                    ' The raw file is split on semicolons and its fourth piece is taken as the DSN
                    ' setting, so the link must hold at least four semicolon-separated parts with
                    ' the DSN fourth.
                    ArrayMessage = Contents.Split(";")
                    Dsn = ArrayMessage(3).ToString().Trim()
                    reader.Close()
                    reader.Dispose()

                    'Open ODBC connection
                    Dim ODBCcn As New OdbcConnection
                    strDataSourceType = FileExt
                    ' Keeps only the text after the last equals sign, e.g. "Data Source=Sales" has
                    ' LastIndexOf 11, so Substring(12, 17 - 11 - 1) gives "Sales" and the
                    ' connection string "Dsn=Sales;".
                    ODBCcn.ConnectionString = "Dsn=" & Dsn.Substring(Dsn.LastIndexOf("=") + 1, Dsn.Length - Dsn.LastIndexOf("=") - 1) & ";"
                    ODBCcn.Open()
                    ' The ODBC connection only reports the driver's DataSource and Database; the
                    ' tables are then listed again through OLE DB, so TextLine and
                    ' strDataSourcePath end up naming that file.
                    If ODBCcn.DataSource = "ACCESS" Then
                        FileExt = ".mdb"
                        ' ".mdb" is appended to the Database name ODBC reports, e.g. "Sales"
                        ' becomes "Sales.mdb".
                        TextLine = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ODBCcn.Database & ".mdb"
                        myConnection.ConnectionString = TextLine
                        strDataSourcePath = ODBCcn.Database & ".mdb"
                        myConnection.Open()
                        DtSchema = myConnection.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
                        myConnection.Close()
                    ElseIf ODBCcn.DataSource = "EXCEL" Then
                        ' An .xlsx Database name is used whole, while the .xls branch below
                        ' appends ".xls" to it.
                        If ODBCcn.Database.EndsWith(".xlsx") Then
                            FileExt = ".xlsx"
                            TextLine = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ODBCcn.Database & ";Extended Properties=Excel 12.0;"
                            myConnection.ConnectionString = TextLine
                            strDataSourcePath = ODBCcn.Database
                        Else
                            FileExt = ".xls"
                            TextLine = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ODBCcn.Database & ";Extended Properties=Excel 8.0;"
                            myConnection.ConnectionString = TextLine
                            strDataSourcePath = ODBCcn.Database & ".xls"
                        End If
                        myConnection.Open()
                        ' No restriction for Excel, so the picker shows every table the provider
                        ' reports for the workbook.
                        DtSchema = myConnection.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, Nothing)
                        myConnection.Close()
                    End If
                    ODBCcn.Close()
                    ' FileExt now holds the real file type, so ShowRecipients takes the Access or
                    ' Excel branch instead of ".udl".
                    strDataSourceType = FileExt
                End If
            End Try
        ElseIf FileExt = ".mdb" Or FileExt = ".mde" Or FileExt = ".accdb" Or FileExt = ".accde" Then
            Dim myConnection As New OleDb.OleDbConnection

            strDataSourceType = FileExt
            ' .accdb and .accde files are opened through the same Jet provider string as .mdb.
            myConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataFileName & ""
            myConnection.Open()
            DtSchema = myConnection.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
            myConnection.Close()

        ElseIf FileExt = ".xls" Or FileExt = ".xlsx" Then
            Dim myConnection As New OleDb.OleDbConnection
            strDataSourceType = FileExt
            If FileExt = ".xls" Then
                ' Excel 8.0 through Jet for .xls, Excel 12.0 through the ACE provider for .xlsx,
                ' which must be installed for that branch to open.
                myConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataFileName & ";Extended Properties=Excel 8.0;"
            ElseIf FileExt = ".xlsx" Then
                myConnection.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & DataFileName & ";Extended Properties=Excel 12.0;"
            End If
            myConnection.Open()
            ' Passing Nothing lists all tables, as in the Excel branch of a data link.
            DtSchema = myConnection.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, Nothing)
            myConnection.Close()
        ElseIf FileExt = "OutlookContacts" Then
            strDataSourceType = "OutlookContacts"
            Try
                ' Object variables let Session and GetDefaultFolder resolve late, at run time,
                ' through COM.
                Dim myOlApp As Object = _
                    New Outlook.Application
                Dim myNameSpace As Object = _
                    myOlApp.Session

                Dim myFolder As Outlook.MAPIFolder = _
                     myNameSpace.GetDefaultFolder _
                     (Outlook.OlDefaultFolders.olFolderContacts)

                ' Only the default contacts folder's name and description are read; they become
                ' the single row of the picker.
                ContactOrg = myFolder.Name
                Contact = myFolder.Description
                ' Fixed name shown in lblDataDesc once the list is loaded.
                strDataSourceName = "Personal Folders"
                Dim Items As Outlook.Items = myFolder.Items


                Dim myContact As Outlook.ContactItem = Nothing
                Items = Nothing
                myFolder = Nothing
            Catch ex As Exception
                ' A failure here shows MM03, but the picker still opens, with an empty name and
                ' description.
                MessageBox.Show(ex.Message, LanguageKeyWords.ProductName & " MM03", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try


        End If
        ' The Outlook picker builds its own five columns to match the schema grid's headers, while
        ' other sources bind DtSchema directly.
        If FileExt = "OutlookContacts" Then
            frmSelectTable.GrdSelectTable.Columns.Clear()
            frmSelectTable.GrdSelectTable.DataSource = Nothing
            frmSelectTable.GrdSelectTable.Columns.Add("Name", "Name")
            frmSelectTable.GrdSelectTable.Columns.Add("Description", "Description")
            frmSelectTable.GrdSelectTable.Columns.Add("Modified", "Modified")
            frmSelectTable.GrdSelectTable.Columns.Add("Created", "Created")
            frmSelectTable.GrdSelectTable.Columns.Add("Type", "Type")
            ' Only Name and Description are filled; the other three cells stay empty.
            frmSelectTable.GrdSelectTable.Rows.Add(New Object() {ContactOrg, Contact})
            frmSelectTable.GrdSelectTable.RowHeadersVisible = False
            ' White selection colours on columns 1 to 4 hide the highlight there, so a selected
            ' row shows it only in the Name column.
            frmSelectTable.GrdSelectTable.Columns(1).DefaultCellStyle.SelectionBackColor = Color.White
            frmSelectTable.GrdSelectTable.Columns(1).DefaultCellStyle.SelectionForeColor = Color.Black
            frmSelectTable.GrdSelectTable.Columns(2).DefaultCellStyle.SelectionBackColor = Color.White
            frmSelectTable.GrdSelectTable.Columns(2).DefaultCellStyle.SelectionForeColor = Color.Black
            frmSelectTable.GrdSelectTable.Columns(3).DefaultCellStyle.SelectionBackColor = Color.White
            frmSelectTable.GrdSelectTable.Columns(3).DefaultCellStyle.SelectionForeColor = Color.Black
            frmSelectTable.GrdSelectTable.Columns(4).DefaultCellStyle.SelectionBackColor = Color.White
            frmSelectTable.GrdSelectTable.Columns(4).DefaultCellStyle.SelectionForeColor = Color.Black

            frmSelectTable.GrdSelectTable.ReadOnly = True
            frmSelectTable.GrdSelectTable.AllowUserToResizeRows = False
            frmSelectTable.GrdSelectTable.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Only an OK result loads the recipients; cancelling leaves the earlier list in place.
            If frmSelectTable.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ShowRecipients(False)
            End If
        Else
            frmSelectTable.GrdSelectTable.Columns.Clear()
            frmSelectTable.GrdSelectTable.DataSource = Nothing
            frmSelectTable.GrdSelectTable.DataSource = DtSchema
            ' Indexes follow the OLE DB TABLES schema rowset, where 2 is TABLE_NAME, 3 TABLE_TYPE
            ' and 5 DESCRIPTION, and they rely on the provider returning its columns in that
            ' order.
            frmSelectTable.GrdSelectTable.Columns(2).DisplayIndex = 0
            frmSelectTable.GrdSelectTable.Columns(5).DisplayIndex = 1
            frmSelectTable.GrdSelectTable.Columns(7).DisplayIndex = 2
            frmSelectTable.GrdSelectTable.Columns(8).DisplayIndex = 3
            frmSelectTable.GrdSelectTable.Columns(3).DisplayIndex = 4
            frmSelectTable.GrdSelectTable.Columns(2).HeaderText = "Name"
            frmSelectTable.GrdSelectTable.Columns(5).HeaderText = "Description"
            frmSelectTable.GrdSelectTable.Columns(7).HeaderText = "Modified"
            frmSelectTable.GrdSelectTable.Columns(8).HeaderText = "Created"
            frmSelectTable.GrdSelectTable.Columns(3).HeaderText = "Type"
            ' Hides the catalog, schema, GUID and property-ID columns of the schema rowset.
            frmSelectTable.GrdSelectTable.Columns(0).Visible = False
            frmSelectTable.GrdSelectTable.Columns(1).Visible = False
            frmSelectTable.GrdSelectTable.Columns(4).Visible = False
            frmSelectTable.GrdSelectTable.Columns(6).Visible = False
            frmSelectTable.GrdSelectTable.RowHeadersVisible = False
            ' As in the Outlook grid, the four non-name columns hide the selection, so only the
            ' Name cell shows it.
            frmSelectTable.GrdSelectTable.Columns(5).DefaultCellStyle.SelectionBackColor = Color.White
            frmSelectTable.GrdSelectTable.Columns(5).DefaultCellStyle.SelectionForeColor = Color.Black
            frmSelectTable.GrdSelectTable.Columns(7).DefaultCellStyle.SelectionBackColor = Color.White
            frmSelectTable.GrdSelectTable.Columns(7).DefaultCellStyle.SelectionForeColor = Color.Black
            frmSelectTable.GrdSelectTable.Columns(8).DefaultCellStyle.SelectionBackColor = Color.White
            frmSelectTable.GrdSelectTable.Columns(8).DefaultCellStyle.SelectionForeColor = Color.Black
            frmSelectTable.GrdSelectTable.Columns(3).DefaultCellStyle.SelectionBackColor = Color.White
            frmSelectTable.GrdSelectTable.Columns(3).DefaultCellStyle.SelectionForeColor = Color.Black
            frmSelectTable.GrdSelectTable.ReadOnly = True
            frmSelectTable.GrdSelectTable.AllowUserToResizeRows = False
            frmSelectTable.GrdSelectTable.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' In EditMode the picker is skipped and the table name already held in
            ' strDataTableName is reused.
            If Not EditMode Then
                If frmSelectTable.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ShowRecipients(False)
                End If
            Else
                ShowRecipients(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the table named by strDataTableName from the source given by strDataSourceType and
    ''' strDataSourcePath, binds it to frmMailMergeRecipients and refills the field list; every call
    ''' in this file passes False for PageLoad.
    ''' </summary>
    Private Sub ShowRecipients(ByVal PageLoad As Boolean)
        ' Made only where an OLE DB source needs them: Mono has no OLE DB and throws on either.
        Dim myConnection As OleDb.OleDbConnection
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim DataSetSelectTable As DataSet
        Dim DataTableOutlookContacts As DataTable

        ' myConnection and myAdapter are assigned only in this chain, so the type list tested in
        ' the second If below must match these branches exactly.
        If strDataSourceType = ".udl" Then
            myConnection = New OleDb.OleDbConnection(TextLine)
            myConnection.Open()
            ' The .udl table name is placed in the query without brackets.
            myAdapter = New OleDb.OleDbDataAdapter("Select * from " & strDataTableName & "", myConnection)
        ElseIf strDataSourceType = ".mdb" Or strDataSourceType = ".mde" Or strDataSourceType = ".accdb" Or strDataSourceType = ".accde" Then
            myConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDataSourcePath)
            myConnection.Open()
            ' Brackets let names with spaces work, and a closing bracket in the name is doubled,
            ' e.g. My]Table gives [My]]Table].
            myAdapter = New OleDb.OleDbDataAdapter("Select * from [" & Replace(strDataTableName, "]", "]]") & "]", myConnection)
        ElseIf strDataSourceType = ".xls" Or strDataSourceType = ".xlsx" Then
            If strDataSourceType = ".xls" Then
                myConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDataSourcePath & ";Extended Properties=Excel 8.0;")
            ElseIf strDataSourceType = ".xlsx" Then
                myConnection = New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strDataSourcePath & ";Extended Properties=Excel 12.0;")
            End If
            myConnection.Open()
            ' Excel table names are bracketed so names containing spaces or $ can be queried.
            myAdapter = New OleDb.OleDbDataAdapter("Select * from [" & strDataTableName & "]", myConnection)
        ElseIf strDataSourceType = "OutlookContacts" Then

        End If
        If strDataSourceType = ".mdb" Or strDataSourceType = ".mde" Or strDataSourceType = ".accdb" Or strDataSourceType = ".accde" Or strDataSourceType = ".xls" Or strDataSourceType = ".xlsx" Or strDataSourceType = ".udl" Then
            DataSetSelectTable = New DataSet("SelectedTable")
            DataSetSelectTable.Clear()
            ' Fill names the loaded table "SelectedTable", which is Tables(0) below.
            myAdapter.Fill(DataSetSelectTable, "SelectedTable")
            myAdapter.Dispose()
            myConnection.Close()
            ' The flag is set before the old form is disposed; the new form's Load clears it.
            If frmMailMergeRecipients.Created Then
                KillOldInstance = True
                ' After Dispose, the next reference to the default instance frmMailMergeRecipients
                ' creates a fresh form, so the binding below goes to a new grid without the old
                ' checkbox column.
                frmMailMergeRecipients.Dispose()
            End If
            ' Reset to Nothing before binding so the grid rebuilds its columns from the new table.
            frmMailMergeRecipients.GrdMailMergeRecipients.DataSource = Nothing
            frmMailMergeRecipients.GrdMailMergeRecipients.DataSource = DataSetSelectTable.Tables(0)
            ' dtRecipients is the live table bound to the grid; dtRecipientsCopy is an independent
            ' copy holding both schema and rows.
            dtRecipients = DataSetSelectTable.Tables(0)
            ' Clear empties the rows of the previous copy before it is replaced by a new copy of
            ' the current list.
            dtRecipientsCopy.Clear()
            dtRecipientsCopy = dtRecipients.Copy

            ' The loaded table stays reachable through dtRecipients and the grid binding.
            DataSetSelectTable.Dispose()
        ElseIf strDataSourceType = ".csv" Or strDataSourceType = ".txt" Or strDataSourceType = ".tab" Or strDataSourceType = ".doc" Then
            If frmMailMergeRecipients.Created Then
                KillOldInstance = True
                frmMailMergeRecipients.Dispose()
            End If
            frmMailMergeRecipients.GrdMailMergeRecipients.DataSource = Nothing
            ' Text sources bind the table txtTab2DataTable parsed earlier instead of running a
            ' query.
            frmMailMergeRecipients.GrdMailMergeRecipients.DataSource = dtTextRecipients
            dtRecipients = dtTextRecipients
            dtRecipientsCopy.Clear()
            dtRecipientsCopy = dtRecipients.Copy
        ElseIf strDataSourceType = "OutlookContacts" Then
            ' 44 columns, addressed as 0 to 43 by the dRow assignments below, so a column added or
            ' moved here needs the matching index shifted there.
            DataTableOutlookContacts = New DataTable("OutlookContacts")
            DataTableOutlookContacts.Columns.Add(New DataColumn("Last"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("First"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Title"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Company"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Address"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("City"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("State"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Zip/Postal Code"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Country"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Email Address"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Phone"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Department"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Office"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Post Office Box"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Mobile Phone"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Pager Phone"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Home2 Phone"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Assistant Phone Number"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Business Fax"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Home Fax"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Other Fax"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Telex Number"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Display name"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Email Type"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Account"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Assistant"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Send Rich Text"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Primary"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("File As"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Home Address"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Business Address"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Other Address"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Journal"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Web Page"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Business Address Street"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Business Address City"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Business Address State"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Business Address Postal Code"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Business Address Country"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("Business Address PO Box"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("User Field 1"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("User Field 2"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("User Field 3"))
            DataTableOutlookContacts.Columns.Add(New DataColumn("User Field 4"))
            Try
                Dim myOlApp As Object = _
                    New Outlook.Application
                Dim myNameSpace As Object = _
                    myOlApp.Session
                Dim myFolder As Outlook.MAPIFolder = _
                     myNameSpace.GetDefaultFolder _
                     (Outlook.OlDefaultFolders.olFolderContacts)
                Dim Items As Outlook.Items = myFolder.Items
                Dim myContact As Outlook.ContactItem
                ' Outlook's Items collection is 1-based, so the loop runs from 1 to Count.
                For i As Integer = 1 To Items.Count
                    Dim dRow As DataRow
                    dRow = DataTableOutlookContacts.NewRow
                    ' Each item is assigned to a ContactItem; an item that is not a contact
                    ' throws, and the outer Catch then ends the loop with the rows added so far
                    ' kept.
                    myContact = Items(i)
                    dRow(0) = myContact.LastName
                    dRow(1) = myContact.FirstName
                    dRow(2) = myContact.Title
                    dRow(3) = myContact.CompanyName
                    dRow(4) = myContact.HomeAddress
                    dRow(5) = myContact.HomeAddressCity
                    dRow(6) = myContact.HomeAddressState
                    dRow(7) = myContact.HomeAddressPostalCode
                    dRow(8) = myContact.HomeAddressCountry
                    Try
                        ' Email1Address can throw, so that field falls back to an empty string
                        ' instead of ending the loop.
                        dRow(9) = myContact.Email1Address
                    Catch ex As Exception
                        dRow(9) = ""
                    End Try
                    dRow(10) = myContact.HomeTelephoneNumber
                    dRow(11) = myContact.Department
                    dRow(12) = myContact.OfficeLocation
                    dRow(13) = myContact.HomeAddressPostOfficeBox
                    dRow(14) = myContact.MobileTelephoneNumber
                    dRow(15) = myContact.PagerNumber
                    dRow(16) = myContact.Home2TelephoneNumber
                    dRow(17) = myContact.AssistantTelephoneNumber
                    dRow(18) = myContact.BusinessFaxNumber
                    dRow(19) = myContact.HomeFaxNumber
                    dRow(20) = myContact.OtherFaxNumber
                    dRow(21) = myContact.TelexNumber
                    ' "Display name" is filled from LastFirstAndSuffix, as "Primary" is below from
                    ' PrimaryTelephoneNumber.
                    dRow(22) = myContact.LastFirstAndSuffix
                    Try
                        dRow(23) = myContact.Email1AddressType
                    Catch ex As Exception
                        dRow(23) = ""
                    End Try
                    dRow(24) = myContact.Account
                    dRow(25) = myContact.AssistantName
                    dRow(26) = myContact.Title
                    dRow(27) = myContact.PrimaryTelephoneNumber
                    dRow(28) = myContact.FileAs
                    dRow(29) = myContact.HomeAddress
                    dRow(30) = myContact.BusinessAddress
                    dRow(31) = myContact.OtherAddress
                    dRow(32) = myContact.Journal
                    dRow(33) = myContact.WebPage
                    dRow(34) = myContact.BusinessAddressStreet
                    dRow(35) = myContact.BusinessAddressCity
                    dRow(36) = myContact.BusinessAddressState
                    dRow(37) = myContact.BusinessAddressPostalCode
                    dRow(38) = myContact.BusinessAddressCountry
                    dRow(39) = myContact.BusinessAddressPostOfficeBox
                    dRow(40) = myContact.User1
                    dRow(41) = myContact.User2
                    dRow(42) = myContact.User3
                    dRow(43) = myContact.User4
                    DataTableOutlookContacts.Rows.Add(dRow)
                Next
                myContact = Nothing
                Items = Nothing
                myFolder = Nothing
            Catch ex As Exception
                ' An Outlook failure shows MM05, and whatever rows were read are still bound
                ' below.
                MessageBox.Show(ex.Message, LanguageKeyWords.ProductName & " MM05", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

            If frmMailMergeRecipients.Created Then
                KillOldInstance = True
                frmMailMergeRecipients.Dispose()
            End If
            frmMailMergeRecipients.GrdMailMergeRecipients.DataSource = Nothing
            frmMailMergeRecipients.GrdMailMergeRecipients.DataSource = DataTableOutlookContacts
            dtRecipients = DataTableOutlookContacts
            dtRecipientsCopy.Clear()
            dtRecipientsCopy = dtRecipients.Copy

        End If

        'Populate list box with Merge Fields
        lstBoxMergeFields.Items.Clear()
        ' Captions default to the column names, so the listed fields match the header names or the
        ' F1, F2 ... names.
        For i As Integer = 0 To dtRecipientsCopy.Columns.Count - 1
            lstBoxMergeFields.Items.Add(dtRecipientsCopy.Columns.Item(i).Caption)
        Next

        'Change column names and some other properties
        frmMailMergeRecipients.GrdMailMergeRecipients.RowHeadersVisible = False
        ' Inserted after binding, so every bound column shifts one place right and index 0 holds
        ' the checkbox.
        frmMailMergeRecipients.GrdMailMergeRecipients.Columns.Insert(0, New DataGridViewCheckBoxColumn())
        frmMailMergeRecipients.GrdMailMergeRecipients.Columns(0).Width = 30
        frmMailMergeRecipients.GrdMailMergeRecipients.AllowUserToResizeRows = False
        frmMailMergeRecipients.GrdMailMergeRecipients.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        frmMailMergeRecipients.GrdMailMergeRecipients.Columns(0).ReadOnly = False
        ' All bound columns are read-only; only the checkbox in column 0 can be changed.
        For i As Integer = 1 To frmMailMergeRecipients.GrdMailMergeRecipients.Columns.Count - 1
            frmMailMergeRecipients.GrdMailMergeRecipients.Columns(i).ReadOnly = True
        Next


        ' Only outside EditMode does the recipients form open; in EditMode the label and button
        ' are updated instead.
        If Not PageLoad And Not EditMode Then
            ' Here all recipients will be viewed
            frmMailMergeRecipients.Show()
        Else
            ' For example, table Customers in Sales.mdb gives [Customers] in "Sales.mdb"; changing
            ' this text fires lblDataDesc_TextChanged.
            lblDataDesc.Text = "[" & strDataTableName & "] in """ & strDataSourceName & """"
            btnBrowseOrChoose.Text = LanguageKeyWords.objSelDiffList
            ' Matches the Tag value BrowseORchoose tests, so the next click browses for a new
            ' file.
            btnBrowseOrChoose.Tag = "Select a different list..."
            btnBrowseOrChoose.Width = 139

            btnEditRecipientList.Enabled = True
            GrpSelectRecipients.Enabled = True
        End If
    End Sub

#End Region

    Private Sub lblDataDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDataDesc.TextChanged
        ' strOldDSVal keeps the last description seen, so a change of source can be told apart
        ' from the same text being set again.
        If lblDataDesc.Text <> strOldDSVal Then
            ' The first description, seen while strOldDSVal is empty, is only recorded; a later
            ' change to a different source calls frmMain.DeleteAllOldMailMergeFields.
            If strOldDSVal <> "" Then
                frmMain.DeleteAllOldMailMergeFields()
            End If
            strOldDSVal = lblDataDesc.Text
        End If
    End Sub
End Class
