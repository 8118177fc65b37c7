' Stand-in for ActiproSoftware SyntaxEditor: print settings and the print document of an editor (written for Webstract from its callers; not the vendor's code)
Namespace ActiproSoftware.SyntaxEditor

    Public Class PrintSettings
        Private ReadOnly _ed As SyntaxEditor
        Private _doc As PrintDocument
        Private _line As Integer
        Private _page As Integer

        ''' <summary>Printed with the page number on top of each page; empty prints no header.</summary>
        Public Property DocumentTitle As String = ""
        Public Property LineNumberMarginVisible As Boolean

        Friend Sub New(editor As SyntaxEditor)
            _ed = editor
        End Sub

        ''' <summary>A print document that prints the editor's text in its font, line by line,
        ''' as many lines as fit on each page.</summary>
        Public ReadOnly Property PrintDocument As PrintDocument
            Get
                If _doc Is Nothing Then
                    _doc = New PrintDocument()
                    AddHandler _doc.BeginPrint, Sub(s, e)
                                                    _line = 0
                                                    _page = 0
                                                End Sub
                    AddHandler _doc.PrintPage, AddressOf OnPrintPage
                End If
                _doc.DocumentName = If(String.IsNullOrEmpty(DocumentTitle), "Untitled", DocumentTitle)
                Return _doc
            End Get
        End Property

        Public ReadOnly Property TotalPageCount As Integer
            Get
                ' Without a printer (Mono throws on its page settings) a Letter page with 1 inch margins.
                Dim height As Integer = 900
                Dim ps As PageSettings = PrintDocument.DefaultPageSettings
                If PrintDocument.PrinterSettings.IsValid Then height = ps.Bounds.Height - ps.Margins.Top - ps.Margins.Bottom
                Dim perPage As Integer = LinesPerPage(height, _ed.Font.GetHeight(100))
                Return Math.Max(1, CInt(Math.Ceiling(_ed.Document.Starts.Count / perPage)))
            End Get
        End Property

        Private Function LinesPerPage(height As Single, lineHeight As Single) As Integer
            Return Math.Max(1, CInt(Math.Floor(height / lineHeight)) - If(String.IsNullOrEmpty(DocumentTitle), 0, 2))
        End Function

        Private Sub OnPrintPage(sender As Object, e As PrintPageEventArgs)
            Dim font As Font = _ed.Font
            Dim g As Graphics = e.Graphics
            Dim lh As Single = font.GetHeight(g)
            Dim r As Rectangle = e.MarginBounds
            Dim y As Single = r.Top
            Dim lines As List(Of String) = _ed.Document.Lines
            _page += 1
            If Not String.IsNullOrEmpty(DocumentTitle) Then
                Using bold As New Font(font, FontStyle.Bold)
                    g.DrawString(DocumentTitle, bold, Brushes.Black, r.Left, y)
                End Using
                g.DrawString(_page.ToString(), font, Brushes.Black, r.Right - g.MeasureString(_page.ToString(), font).Width, y)
                g.DrawLine(Pens.Gray, r.Left, y + lh * 1.5F, r.Right, y + lh * 1.5F)
                y += lh * 2
            End If
            Dim numberWidth As Single = If(LineNumberMarginVisible, g.MeasureString(New String("9"c, lines.Count.ToString().Length + 1), font).Width, 0)
            Using fmt As New StringFormat(StringFormatFlags.NoWrap)
                For i As Integer = 1 To LinesPerPage(r.Height, lh)
                    If _line >= lines.Count Then Exit For
                    If LineNumberMarginVisible Then g.DrawString((_line + 1).ToString(), font, Brushes.Gray, r.Left, y)
                    g.DrawString(lines(_line).Replace(vbTab, "    "), font, Brushes.Black, New RectangleF(r.Left + numberWidth, y, r.Width - numberWidth, lh), fmt)
                    _line += 1
                    y += lh
                Next
            End Using
            e.HasMorePages = _line < lines.Count
        End Sub
    End Class
End Namespace
