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
        Settings.Reset()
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

    ''' <summary>Pumps the message loop until the selected browser has finished loading.</summary>
    Friend Sub WaitWhileBusy()
        WaitFor(Function() Not Browser.IsBusy)
    End Sub

    ''' <summary>Types an address in the address box and presses Enter.</summary>
    Friend Sub TypeAddress(ByVal address As String)
        Window.cmbURL.Text = address
        Window.cmbURL.Focus()
        Window.cmbURL.GetType.GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window.cmbURL, {New KeyEventArgs(Keys.Enter)})
        WaitWhileBusy()
    End Sub
End Module

''' <summary>Each test ends by disposing of the window, so that nothing of it is left to finalize.</summary>
Public MustInherit Class BrowserTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Dispose()
    End Sub
End Class
