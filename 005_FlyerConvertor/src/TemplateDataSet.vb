' Loads XML from a document or a file into a plain DataSet, then copies it into this typed set
' through Fill(DataSet), which matches tables and columns by position, not by name.
Imports System.Xml
Imports System.IO
Imports System
Imports System.Text

Public Class TemplateDataSet
    Inherits NewDataSet
    Dim tds As TemplateDataSet

    Public Sub Fill(ByVal doc As XmlDocument)
        Dim ds As New DataSet
        Dim bts As Byte()
        ' Encoding.UTF8 keeps every character of the document.
        bts = Encoding.UTF8.GetBytes(doc.OuterXml)
        Dim workingstream As New IO.MemoryStream(bts)
        ds.ReadXml(workingstream)
        workingstream.Close()
        Fill(ds)
    End Sub

    Public Sub ReadXml(ByVal xmlFile As String)
        Dim ds As New DataSet()
        ds.ReadXml(xmlFile)
        Fill(ds)

    End Sub

    Public Sub Fill(ByVal ds As DataSet)
        tds = Me
        Dim s_table As Integer = 0
        Dim s_row, d_row As DataRow
        Dim s_column As Integer
        Dim data As NoNullAllowedException
        ' Source table i fills this set's table i, so the source table order must follow the
        ' inherited schema.
        For s_table = 0 To ds.Tables.Count - 1
            For Each s_row In ds.Tables(s_table).Rows
                d_row = tds.Tables(s_table).NewRow()
                For s_column = 0 To ds.Tables(s_table).Columns.Count - 1
                    Try
                        ' Each value is copied as its string form, so DBNull becomes an empty
                        ' string; a NoNullAllowedException here is ignored.
                        d_row(s_column) = s_row(s_column).ToString
                    Catch data
                    End Try
                Next
                tds.Tables(s_table).Rows.Add(d_row)
            Next
        Next
        ' Marks every copied row Unchanged, so later change tracking sees only edits made after
        ' loading.
        tds.AcceptChanges()
    End Sub
End Class
