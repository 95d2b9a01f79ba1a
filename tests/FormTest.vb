Imports System.IO
Imports System.Linq
Imports Microsoft.Win32
Imports Mono.Data.Sqlite

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs in a folder of its own, with a new database made from olletest.sql, and starts
''' without the settings key; the settings it found are put back after it.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected Shared ReadOnly DeviceGuid As String = OpenNETCF.WindowsCE.DeviceManagement.GetDeviceGuid().ToString()
    Protected Shared ReadOnly Here As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly Keys As String() = {"SOFTWARE\Evtanex.com", "SOFTWARE\Evtanex.com\OLLE"}
    Private ReadOnly saved As New Dictionary(Of String, Dictionary(Of String, Object))
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Protected Sub New()
        For Each name As String In Keys
            Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(name)
            If key IsNot Nothing Then saved(name) = key.GetValueNames().ToDictionary(Function(v) v, Function(v) key.GetValue(v))
        Next
        Registry.CurrentUser.DeleteSubKeyTree(Keys(0), False)
        Directory.CreateDirectory(Path.Combine(Folder, "My Documents"))
        Environment.CurrentDirectory = Folder
        Execute(File.ReadAllText(Path.Combine(Here, "olletest.sql")))
    End Sub

    ''' <summary>
    ''' Runs SQL on the test's database file, bypassing the program, and gives the first value it reads.
    ''' </summary>
    Protected Function Execute(ByVal sql As String) As Object
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "My Documents", "evtanex.sdf"))
            conn.Open()
            Using cmd As New SqliteCommand(sql, conn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Protected Shared Function Setting(ByVal name As String) As Object
        Return Registry.CurrentUser.OpenSubKey(Keys(1)).GetValue(name)
    End Function

    Protected Shared Sub Pump()
        For i As Integer = 1 To 15
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>
    ''' The form of that type that the program shows now, once the window manager has activated it.
    ''' </summary>
    Protected Shared Function Shown(Of T As Form)() As T
        Dim shownForm As T = Nothing
        For i As Integer = 1 To 250
            Application.DoEvents()
            shownForm = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible)
            If shownForm IsNot Nothing AndAlso Form.ActiveForm Is shownForm Then Exit For
            Threading.Thread.Sleep(20)
        Next
        Pump()
        Return shownForm
    End Function

    ''' <summary>
    ''' Raises a control's event through its protected On method, as the user's input or the window
    ''' manager does: "OnActivated" when the user comes to a form, or back, "OnClick" for a tap.
    ''' </summary>
    Protected Shared Sub Raise(ByVal target As Control, ByVal onMethod As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub

    ''' <summary>
    ''' Starts the program's main menu as Welcome.Main does.
    ''' </summary>
    Protected Shared Function MainMenu() As Welcome
        Global.OLLE.My.MyProject.Forms.Welcome.Show()
        Return Shown(Of Welcome)()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Environment.CurrentDirectory = Here
        Registry.CurrentUser.DeleteSubKeyTree(Keys(0), False)
        For Each pair In saved
            Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(pair.Key)
            For Each value In pair.Value
                key.SetValue(value.Key, value.Value)
            Next
        Next
        Directory.Delete(Folder, True)
    End Sub
End Class
