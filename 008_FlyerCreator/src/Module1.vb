''' <summary>
''' Holds module-wide data-source settings, recipient tables and flags; the table selection dialog
''' reads strDataSourceType and writes strDataTableName.
''' </summary>
Module Module1
    Public strDataSourcePath As String
    Public strDataSourceName As String
    Public strDataTableName As String
    Public KillOldInstance As Boolean = False
    Public OneToMany As Boolean = False
    Public dtRecipients As New DataTable
    Public dtRecipientsCopy As New DataTable
    Public strDataSourceType As String
    Public ChangeOccurred As Boolean = False
    Public strOldDSVal As String
End Module
