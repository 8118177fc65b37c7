' Stand-in for Skybound GeckoFX (Skybound.Gecko): a plain control that renders nothing; it takes the address it is sent, shows it at its top, shows a local file's text (or picture) below, and raises the events the form handles (written for Webstract from its callers; not the vendor's code)

Namespace Skybound.Gecko

    Public Class Xpcom
        ' There is no browser engine to start here; the call is kept so the form's load runs as written.
        Public Shared Sub Initialize()
        End Sub
    End Class

    Public Class GeckoDocument
        Private _url As Uri

        Friend Sub New(url As Uri)
            _url = url
        End Sub

        Public ReadOnly Property Url As Uri
            Get
                Return _url
            End Get
        End Property
    End Class

    Public Class GeckoProgressEventArgs
        Inherits EventArgs
        Private _current As Integer
        Private _maximum As Integer

        Public Sub New(current As Integer, maximum As Integer)
            _current = current
            _maximum = maximum
        End Sub

        Public ReadOnly Property CurrentProgress As Integer
            Get
                Return _current
            End Get
        End Property

        Public ReadOnly Property MaximumProgress As Integer
            Get
                Return _maximum
            End Get
        End Property
    End Class

    Public Class GeckoWebBrowser
        Inherits Control

        Private _address As New Label
        Private _text As New TextBox
        Private _picture As New PictureBox
        Private _document As New GeckoDocument(New Uri("about:blank"))
        Private _lastUrl As String = "about:blank"

        ' Progress is reported in bytes of the file being loaded: once at the start, once at the end.
        Public Event ProgressChanged(sender As Object, e As GeckoProgressEventArgs)
        Public Event DocumentCompleted As EventHandler

        Public Sub New()
            _address.Dock = DockStyle.Top
            _address.AutoEllipsis = True
            _text.Multiline = True
            _text.ReadOnly = True
            _text.ScrollBars = ScrollBars.Both
            _text.WordWrap = False
            _text.Dock = DockStyle.Fill
            _picture.Dock = DockStyle.Fill
            _picture.SizeMode = PictureBoxSizeMode.Zoom
            _picture.Visible = False
            _text.Visible = False
            Controls.Add(_text)
            Controls.Add(_picture)
            Controls.Add(_address)
            BackColor = Color.White
            ' The page is one surface: the mouse over its parts is the mouse over the browser.
            For Each part As Control In Controls
                AddHandler part.MouseEnter, Sub(s, e) OnMouseEnter(e)
                AddHandler part.MouseLeave, Sub(s, e) OnMouseLeave(e)
            Next
        End Sub

        Public ReadOnly Property Document As GeckoDocument
            Get
                Return _document
            End Get
        End Property

        Public Sub Navigate(url As String)
            _lastUrl = url
            Dim path As String = url
            If url.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then path = New Uri(url).LocalPath
            Dim isFile As Boolean = IO.File.Exists(path)
            Dim size As Integer = If(isFile, CInt(New IO.FileInfo(path).Length), 0)

            RaiseEvent ProgressChanged(Me, New GeckoProgressEventArgs(0, size))
            If _picture.Image IsNot Nothing Then _picture.Image.Dispose()
            _picture.Image = Nothing
            _picture.Visible = False
            _text.Visible = False
            _text.Text = String.Empty
            If isFile Then
                _document = New GeckoDocument(New Uri(IO.Path.GetFullPath(path)))
                Select Case IO.Path.GetExtension(path).ToLower
                    Case ".png", ".jpg", ".jpeg", ".gif", ".bmp", ".ico"
                        _picture.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(path)))
                        _picture.Visible = True
                    Case Else
                        _text.Text = IO.File.ReadAllText(path)
                        _text.Visible = True
                End Select
            Else
                _document = New GeckoDocument(New Uri(url, UriKind.RelativeOrAbsolute))
            End If
            _address.Text = If(url = "about:blank", String.Empty, _document.Url.ToString)
            RaiseEvent ProgressChanged(Me, New GeckoProgressEventArgs(size, size))
            RaiseEvent DocumentCompleted(Me, EventArgs.Empty)
        End Sub

        Public Sub Reload()
            Navigate(_lastUrl)
        End Sub
    End Class

End Namespace
