Imports System.Reflection

' frmMain is single: every test class of this assembly works on it, one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program as its start command lays it out. Under the test host the program's StartupPath is
''' the test host's own folder, so the built program folder (companions, data files) is copied there
''' for the tests and removed afterwards, and the shipped templates go where the program looks for
''' them. The working folder (%SystemDrive%%HOMEPATH%) is a fresh temporary folder.
''' </summary>
Public Class ProgramFolder
    Implements IDisposable

    Private Shared ReadOnly Marker As String = Path.Combine(Application.StartupPath, ".flyercreator-tests")
    Public Shared ReadOnly Templates As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Easy Flyer Creator", "Templates")
    Public ReadOnly Home As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "fc-" & Guid.NewGuid().ToString("N"))).FullName
    Public ReadOnly WorkingPath As String = Path.Combine(Home, "Easy Flyer Creator")
    ''' <summary>The built program folder, where the program is started as a process.</summary>
    Public ReadOnly Built As String
    Private ReadOnly created As New List(Of String)

    Public Sub New()
        RemoveLeftovers()
        Dim testBin As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
        Dim root As String = testBin
        Do Until File.Exists(Path.Combine(root, "All.sln"))
            root = Path.GetDirectoryName(root)
        Loop
        Built = Path.Combine(root, "008_FlyerCreator", "src", "bin", Path.GetFileName(Path.GetDirectoryName(testBin)), "net48")
        For Each entry In Directory.GetFileSystemEntries(Built)
            Dim target As String = Path.Combine(Application.StartupPath, Path.GetFileName(entry))
            If Path.GetFileName(entry).StartsWith("FlyerCreator.") Or File.Exists(target) Or Directory.Exists(target) Then Continue For
            If Directory.Exists(entry) Then My.Computer.FileSystem.CopyDirectory(entry, target) Else File.Copy(entry, target)
            created.Add(target)
        Next
        If Not Directory.Exists(Templates) Then
            My.Computer.FileSystem.CopyDirectory(Path.Combine(root, "008_FlyerCreator", "src", "Templates"), Templates)
            created.Add(Path.GetDirectoryName(Templates))
        End If
        File.WriteAllLines(Marker, created)
        Environment.SetEnvironmentVariable("SystemDrive", "")
        Environment.SetEnvironmentVariable("HOMEPATH", Home)
        ForgetSettings()
        FlyerCreator.My.Settings.Reload()
    End Sub

    ''' <summary>
    ''' Removes the settings file the program saved under the test host, as before its first start.
    ''' </summary>
    Public Shared Sub ForgetSettings()
        For Each saved In Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories).Where(Function(f) f.Contains("FlyerCreator.Tests"))
            File.Delete(saved)
        Next
    End Sub

    Private Shared Sub RemoveLeftovers()
        If Not File.Exists(Marker) Then Exit Sub
        For Each entry In File.ReadAllLines(Marker)
            If Directory.Exists(entry) Then Directory.Delete(entry, True) Else File.Delete(entry)
        Next
        File.Delete(Marker)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveLeftovers()
        Directory.Delete(Home, True)
    End Sub

End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFolder)
End Class
