''' <summary>
''' Drives the browser's own main window, My.Forms.Form1, as My.Application starts it, on pages
''' that the test writes to a folder of its own.
''' </summary>
Friend Module Harness
    Private ReadOnly folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "webbrowser-tests-" & Guid.NewGuid.ToString("N"))).FullName

    Friend ReadOnly Property Settings As Web_Browser.My.MySettings
        Get
            Return Web_Browser.My.MySettings.Default
        End Get
    End Property

    Friend ReadOnly Property Window As Form1
        Get
            Return Web_Browser.My.MyProject.Forms.Form1
        End Get
    End Property

    Friend ReadOnly Property Browser As GeckoWebBrowser
        Get
            Return DirectCast(Window.tbTabs.SelectedTab.Controls(0), GeckoWebBrowser)
        End Get
    End Property

    ''' <summary>Writes a page and gives its file: address.</summary>
    Friend Function Page(ByVal name As String, Optional ByVal title As String = Nothing, Optional ByVal body As String = "") As String
        Dim path As String = IO.Path.Combine(folder, name & ".html")
        IO.File.WriteAllText(path, "<html><head>" & If(title Is Nothing, "", "<title>" & title & "</title>") & "</head><body>" & body & "</body></html>")
        Return New Uri(path).AbsoluteUri
    End Function

    ''' <summary>Sets the settings back to their defaults with the given home page, then opens the window and waits for that page.</summary>
    Friend Function Start(ByVal home As String, Optional ByVal savedHistory As String = "") As Form1
        For Each setting As Configuration.SettingsProperty In Settings.Properties
            Settings(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue))
        Next
        Settings.homepage = home
        Settings.browsinghistory = savedHistory
        Window.Show()
        WaitFor(Function() Browser.Url.AbsoluteUri = home AndAlso Not Browser.IsBusy)
        Return Window
    End Function

    ''' <summary>Pumps the message loop until the condition holds, ten seconds at the most.</summary>
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(10)
        Do Until condition() OrElse Date.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Assert.True(condition(), "timed out")
    End Sub

    ''' <summary>Pumps the message loop for a while, for what may still come.</summary>
    Friend Sub Pump(ByVal milliseconds As Integer)
        Dim later As Date = Date.Now.AddMilliseconds(milliseconds)
        WaitFor(Function() Date.Now > later)
    End Sub

    ''' <summary>Pumps the message loop until the selected browser has finished loading.</summary>
    Friend Sub WaitWhileBusy()
        WaitFor(Function() Not Browser.IsBusy)
    End Sub

    ''' <summary>Types an address in the address box and presses Enter.</summary>
    Friend Sub TypeAddress(ByVal address As String)
        Window.cmbURL.Text = address
        Window.cmbURL.Focus()
        RaiseKeyUp(Window.cmbURL, Keys.Enter)
        WaitWhileBusy()
    End Sub

    ''' <summary>Raises a control's KeyUp event, as a key let go there does.</summary>
    Friend Sub RaiseKeyUp(ByVal control As Control, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {New KeyEventArgs(key)})
    End Sub
End Module

''' <summary>Each test ends by disposing of the window, so that nothing of it is left to finalize.</summary>
Public MustInherit Class BrowserTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Dispose()
    End Sub
End Class

''' <summary>
''' A proxy on 127.0.0.1, set as the system proxy, that answers every request with an empty page
''' and records the address asked for, so that no test reaches the internet.
''' </summary>
Public Class Proxy
    Implements IDisposable

    Private ReadOnly listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
    Public ReadOnly Asked As New Concurrent.ConcurrentQueue(Of String)

    Public Sub New()
        listener.Start()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & DirectCast(listener.LocalEndpoint, Net.IPEndPoint).Port)
        Dim serving As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        serving.Start()
    End Sub

    Private Sub Serve()
        Try
            Do
                Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient(), stream As Net.Sockets.NetworkStream = client.GetStream()
                    Dim reader As New IO.StreamReader(stream)
                    Asked.Enqueue(reader.ReadLine().Split(" "c)(1))
                    Do While reader.ReadLine() <> ""
                    Loop
                    Dim reply As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/html" & vbCrLf & vbCrLf & "<html><head><title>Answer</title></head></html>")
                    stream.Write(reply, 0, reply.Length)
                End Using
            Loop
        Catch ex As Net.Sockets.SocketException
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
    End Sub
End Class
