Imports System.Net
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the program's web requests at the stand-in web sites, and reads what the program writes.
''' </summary>
Public Class Sites
    Implements IDisposable

    Public Shared ReadOnly StandInSites As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/sites"))
    Public Shared ReadOnly WrittenPage As String = Application.StartupPath & "\html\html_templates\index.html"

    Private ReadOnly server As SiteServer

    ''' <summary>Serves the given folder, by default the stand-in sites, as the web proxy.</summary>
    Public Sub New(Optional folder As String = Nothing)
        server = New SiteServer(If(folder, StandInSites), 0)
        server.Start()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", server.Port)
        Directory.CreateDirectory(Path.GetDirectoryName(WrittenPage))
        File.Delete(WrittenPage)
    End Sub

    ''' <summary>A folder of sites that holds one file, named by its address without http://.</summary>
    Public Shared Function Folder(address As String, content As String) As String
        Dim root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim file = Path.Combine(root, address)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, content)
        Return root
    End Function

    Public Shared Function ReadWrittenPage() As String
        Return If(File.Exists(WrittenPage), File.ReadAllText(WrittenPage), Nothing)
    End Function

    ''' <summary>Raises a Windows Forms timer's Tick, as its interval running out does.</summary>
    Public Shared Sub Tick(timer As Timer)
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs the action, closing each message box that it shows; returns their number.</summary>
    Public Shared Function MessageBoxesShownBy(action As Action) As Integer
        Dim shown = 0
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form).Where(Function(open) open.Modal).ToList
                                            shown += 1
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Return shown
    End Function

    ''' <summary>Puts a folder where the program writes its page, so that the page can't be written.</summary>
    Public Shared Function BlockWrittenPage() As IDisposable
        File.Delete(WrittenPage)
        Directory.CreateDirectory(WrittenPage)
        Return New Blocked
    End Function

    Private Class Blocked
        Implements IDisposable
        Public Sub Dispose() Implements IDisposable.Dispose
            Directory.Delete(WrittenPage)
        End Sub
    End Class

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Stop()
    End Sub
End Class
