Imports System.Collections.ObjectModel
Imports System.Net
Imports System.Reflection
Imports MovieCollector

' WinForms under Mono is not made for several UI threads at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestSupport

    Function NewTempDir() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "mc-test-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    Function Movie(ByVal id As Integer, ByVal title As String, ByVal original As String, Optional ByVal path As String = Nothing) As MovieInfo
        Return New MovieInfo With {.ID = id, .Names = {title}, .Original = original, .Year = 1970 + id Mod 50, .Country = "USA", .Path = path}
    End Function

    ' Writes a collection file as "Sammlung speichern unter" does.
    Function WriteCollection(ByVal dir As String, ByVal name As String, ByVal ParamArray movies() As MovieInfo) As String
        Dim file As String = IO.Path.Combine(dir, name)
        Using stream As New IO.FileStream(file, IO.FileMode.Create)
            Call New Xml.Serialization.XmlSerializer(GetType(Collection(Of MovieInfo))).Serialize(stream, New Collection(Of MovieInfo)(movies.ToList()))
        End Using
        Return file
    End Function

    ' Writes one movie record (<id>.xml) as the OFDB dialog does.
    Sub WriteRecord(ByVal dir As String, ByVal mov As MovieInfo)
        Using writer As New IO.StreamWriter(IO.Path.Combine(dir, mov.ID & ".xml"))
            Database.WriteMovieInfo(writer, mov)
        End Using
    End Sub

    Function ReadCollection(ByVal file As String) As Collection(Of MovieInfo)
        Dim movies As New Collection(Of MovieInfo)
        Database.LoadMovieCollectionToList(movies, file)
        Return movies
    End Function

    ' Calls one of a form's private event handlers as the control would.
    Sub RaiseHandler(ByVal target As Object, ByVal handler As String, ByVal e As EventArgs)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {target, e})
    End Sub

End Module

''' <summary>
''' Answers each modal dialog (file dialog, message box or one of the program's dialogs) that
''' this thread opens while it lives: by default its accept button is clicked. Seen holds the
''' message or title of each.
''' </summary>
Class DialogAnswerer
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answered As New HashSet(Of Form)
    Private ReadOnly handler As Action(Of Form)
    Private failure As Exception
    Private WithEvents timer As New Timer With {.Interval = 100}

    Sub New(Optional ByVal handler As Action(Of Form) = Nothing)
        Me.handler = If(handler, Sub(f) CType(f.AcceptButton, Button).PerformClick())
        timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible AndAlso answered.Add(f) Then
                Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Seen.Add(If(text Is Nothing, f.Text, text.GetValue(f)))
                Try
                    handler(f)
                Catch ex As Exception
                    failure = If(failure, ex)
                Finally
                    ' A dialog left open would block the test for good.
                    If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                End Try
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
        If failure IsNot Nothing Then Throw New Exception("The dialog's answer failed", failure)
    End Sub
End Class

''' <summary>Runs the OFDB stand-in from stubs/ on a free port and points WebRequest at it.</summary>
Public Class OfdbStandIn
    Implements IDisposable

    Private ReadOnly process As Process

    Sub New()
        Dim free As New Sockets.TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OfdbStub.exe")
        process = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port) With {.UseShellExecute = False})
        For tries As Integer = 1 To 100
            Try
                Using New Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        process.Kill()
        process.Dispose()
    End Sub
End Class
