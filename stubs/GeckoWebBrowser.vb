' Stand-in for Skybound.Gecko, the wrapper of the Gecko engine, which can't be had here. It
' renders nothing: it fetches the address it is given (file:, http: and https: with WebClient,
' through the system proxy), shows the document's text with the markup removed in a RichTextBox
' that stands in for the page's text fields, keeps the session history and raises the events
' of a load, later, on the UI thread.
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Windows.Forms

Namespace Skybound.Gecko

    Public Enum GeckoSecurityState
        Insecure
        Broken
        Secure
    End Enum

    Public Class GeckoNavigatingEventArgs
        Inherits EventArgs
    End Class

    Public Class GeckoNavigatedEventArgs
        Inherits EventArgs
    End Class

    Public Class GeckoProgressEventArgs
        Inherits EventArgs

        Public ReadOnly CurrentProgress, MaximumProgress As Integer

        Public Sub New(ByVal current As Integer, ByVal maximum As Integer)
            CurrentProgress = current
            MaximumProgress = maximum
        End Sub
    End Class

    Public Class GeckoCreateWindowEventArgs
        Inherits EventArgs

        Public Property WebBrowser As GeckoWebBrowser
    End Class

    ''' <summary>Preferences by name; about:config lists them.</summary>
    Public Class GeckoPreferences
        Private Shared ReadOnly userPreferences As New GeckoPreferences
        Friend ReadOnly Values As New SortedDictionary(Of String, Object)

        Public Shared ReadOnly Property User As GeckoPreferences
            Get
                Return userPreferences
            End Get
        End Property

        Default Public WriteOnly Property Item(ByVal name As String) As Object
            Set(ByVal value As Object)
                Values(name) = value
            End Set
        End Property
    End Class

    Public Class GeckoHistoryEntry
        Public ReadOnly Property Title As String
        Public ReadOnly Property Url As Uri

        Friend Sub New(ByVal title As String, ByVal url As Uri)
            _Title = title
            _Url = url
        End Sub
    End Class

    ''' <summary>The pages of one browser, oldest first; Current is the index of the one shown.</summary>
    Public Class GeckoSessionHistory
        Friend ReadOnly Entries As New List(Of GeckoHistoryEntry)
        Friend Current As Integer = -1

        Public ReadOnly Property Count As Integer
            Get
                Return Entries.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As GeckoHistoryEntry
            Get
                Return Entries(index)
            End Get
        End Property

        Public Sub Purge(ByVal numEntries As Integer)
            Entries.RemoveRange(0, numEntries)
            Current -= numEntries
        End Sub
    End Class

    Public Class GeckoWebBrowser
        Inherits Control

        Public Event Navigating As EventHandler(Of GeckoNavigatingEventArgs)
        Public Event Navigated As EventHandler(Of GeckoNavigatedEventArgs)
        Public Event DocumentTitleChanged As EventHandler
        Public Event ProgressChanged As EventHandler(Of GeckoProgressEventArgs)
        Public Event SecurityStateChanged As EventHandler
        Public Event CanGoBackChanged As EventHandler
        Public Event CanGoForwardChanged As EventHandler
        Public Event StatusTextChanged As EventHandler
        Public Event DocumentCompleted As EventHandler
        Public Event CreateWindow As EventHandler(Of GeckoCreateWindowEventArgs)

        Private ReadOnly page As New RichTextBox With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None}
        Private loader As WebClient
        Private loadNumber As Integer
        Private source As String = ""

        Public ReadOnly Property Url As New Uri("about:blank")
        Public ReadOnly Property DocumentTitle As String = ""
        Public ReadOnly Property StatusText As String = ""
        Public ReadOnly Property IsBusy As Boolean
        Public ReadOnly Property SecurityState As GeckoSecurityState = GeckoSecurityState.Insecure
        Public ReadOnly Property History As New GeckoSessionHistory

        Public Sub New()
            Controls.Add(page)
        End Sub

        Public ReadOnly Property CanGoBack As Boolean
            Get
                Return History.Current > 0
            End Get
        End Property

        Public ReadOnly Property CanGoForward As Boolean
            Get
                Return History.Current < History.Count - 1
            End Get
        End Property

        Public Sub Navigate(ByVal url As String)
            Dim target As Uri = Nothing
            If Not Uri.TryCreate(url, UriKind.Absolute, target) Then target = New Uri("http://" & url)
            Load(target, -1)
        End Sub

        Public Sub GoBack()
            If CanGoBack Then Load(History(History.Current - 1).Url, History.Current - 1)
        End Sub

        Public Sub GoForward()
            If CanGoForward Then Load(History(History.Current + 1).Url, History.Current + 1)
        End Sub

        Public Sub Reload()
            Load(Url, History.Current)
        End Sub

        ''' <summary>Ends the load under way; the page shown stays.</summary>
        Public Sub [Stop]()
            loadNumber += 1
            If loader IsNot Nothing Then loader.CancelAsync()
            _IsBusy = False
            _StatusText = ""
        End Sub

        ''' <summary>
        ''' Starts a load of target: entry is the session-history index that it shows, or -1 for a
        ''' new page. Navigating and StatusTextChanged are raised now, ProgressChanged as the document
        ''' comes in (with -1 as maximum while its size is unknown), and the rest once it is in.
        ''' </summary>
        Private Sub Load(ByVal target As Uri, ByVal entry As Integer)
            [Stop]()
            Dim number As Integer = loadNumber
            Dim ui As SynchronizationContext = SynchronizationContext.Current
            RaiseEvent Navigating(Me, New GeckoNavigatingEventArgs)
            _IsBusy = True
            _StatusText = "Loading " & target.AbsoluteUri
            RaiseEvent StatusTextChanged(Me, EventArgs.Empty)
            If target.Scheme = "about" Then
                ui.Post(Sub() Finish(number, target, entry, Nothing, Nothing), Nothing)
                Return
            End If
            loader = New WebClient
            AddHandler loader.DownloadProgressChanged,
                Sub(sender, e)
                    If number = loadNumber Then
                        RaiseEvent ProgressChanged(Me, New GeckoProgressEventArgs(CInt(e.BytesReceived), CInt(e.TotalBytesToReceive)))
                    End If
                End Sub
            AddHandler loader.DownloadDataCompleted,
                Sub(sender, e)
                    If Not e.Cancelled Then Finish(number, target, entry, If(e.Error Is Nothing, e.Result, Nothing), e.Error)
                End Sub
            loader.DownloadDataAsync(target)
        End Sub

        Private Sub Finish(ByVal number As Integer, ByVal target As Uri, ByVal entry As Integer, ByVal data As Byte(), ByVal failure As Exception)
            ' A load replaced or stopped since, or one of a browser taken off the window, ends here.
            If number <> loadNumber OrElse FindForm() Is Nothing Then Return
            Dim couldGoBack As Boolean = CanGoBack, couldGoForward As Boolean = CanGoForward
            Dim html As String = ""
            If data IsNot Nothing Then
                html = System.Text.Encoding.UTF8.GetString(data)
            ElseIf failure IsNot Nothing Then
                html = "<title>Problem loading page</title>" & WebUtility.HtmlEncode(failure.Message)
            ElseIf target.AbsoluteUri = "about:config" Then
                html = String.Join(vbLf, GeckoPreferences.User.Values.Select(Function(p) p.Key & " = " & p.Value.ToString))
            End If
            Dim blank As Boolean = target.AbsoluteUri = "about:blank"
            Dim size As Integer = System.Text.Encoding.UTF8.GetByteCount(html)
            _IsBusy = False
            _Url = target
            source = html
            _DocumentTitle = WebUtility.HtmlDecode(Regex.Match(html, "<title[^>]*>(.*?)</title>", RegexOptions.Singleline Or RegexOptions.IgnoreCase).Groups(1).Value).Trim
            page.Text = WebUtility.HtmlDecode(Regex.Replace(html, "<(script|style|title)\b.*?</\1\s*>|<[^>]*>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)).Trim
            page.ClearUndo()
            If entry >= 0 Then
                History.Current = entry
            ElseIf Not blank Then
                History.Entries.RemoveRange(History.Current + 1, History.Count - History.Current - 1)
                History.Entries.Add(New GeckoHistoryEntry(DocumentTitle, target))
                History.Current = History.Count - 1
            End If
            If target.Scheme = "https" Then
                _SecurityState = If(failure Is Nothing, GeckoSecurityState.Secure, GeckoSecurityState.Broken)
            Else
                _SecurityState = GeckoSecurityState.Insecure
            End If
            _StatusText = ""
            RaiseEvent Navigated(Me, New GeckoNavigatedEventArgs)
            If Not blank Then RaiseEvent DocumentTitleChanged(Me, EventArgs.Empty)
            RaiseEvent ProgressChanged(Me, New GeckoProgressEventArgs(size, size))
            RaiseEvent SecurityStateChanged(Me, EventArgs.Empty)
            If CanGoBack <> couldGoBack Then RaiseEvent CanGoBackChanged(Me, EventArgs.Empty)
            If CanGoForward <> couldGoForward Then RaiseEvent CanGoForwardChanged(Me, EventArgs.Empty)
            RaiseEvent StatusTextChanged(Me, EventArgs.Empty)
            RaiseEvent DocumentCompleted(Me, EventArgs.Empty)
            ' Here pop-ups come from literal window.open calls found in the source text, each
            ' raising CreateWindow once whether or not a script would run it; Gecko raises
            ' CreateWindow when the page actually asks for a new window.
            For Each popup As Match In Regex.Matches(html, "window\.open\(\s*(['""])(.*?)\1")
                Dim e As New GeckoCreateWindowEventArgs
                RaiseEvent CreateWindow(Me, e)
                If e.WebBrowser IsNot Nothing Then e.WebBrowser.Navigate(New Uri(target, popup.Groups(2).Value).AbsoluteUri)
            Next
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            page.Focus()
        End Sub

        Public ReadOnly Property CanUndo As Boolean
            Get
                Return page.CanUndo
            End Get
        End Property

        Public ReadOnly Property CanRedo As Boolean
            Get
                Return page.CanRedo
            End Get
        End Property

        Public ReadOnly Property CanCutSelection As Boolean
            Get
                Return page.SelectionLength > 0
            End Get
        End Property

        Public ReadOnly Property CanCopySelection As Boolean
            Get
                Return page.SelectionLength > 0
            End Get
        End Property

        Public ReadOnly Property CanPaste As Boolean
            Get
                Return Clipboard.ContainsText()
            End Get
        End Property

        Public Sub Undo()
            page.Undo()
        End Sub

        Public Sub Redo()
            page.Redo()
        End Sub

        Public Sub CutSelection()
            page.Cut()
        End Sub

        Public Sub CopySelection()
            page.Copy()
        End Sub

        Public Sub Paste()
            page.Paste()
        End Sub

        Public Sub SelectAll()
            page.SelectAll()
        End Sub

        Public Sub ViewSource()
            ShowWindow("Source of " & Url.AbsoluteUri, source)
        End Sub

        Public Sub ShowPageProperties()
            ShowWindow("Page Properties", "Title: " & DocumentTitle & vbCrLf & "Address: " & Url.AbsoluteUri & vbCrLf &
                       "Size: " & System.Text.Encoding.UTF8.GetByteCount(source) & " bytes" & vbCrLf & "Security: " & SecurityState.ToString)
        End Sub

        Private Shared Sub ShowWindow(ByVal caption As String, ByVal content As String)
            Dim window As New Form With {.Text = caption}
            window.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = content})
            window.Show()
        End Sub
    End Class
End Namespace
