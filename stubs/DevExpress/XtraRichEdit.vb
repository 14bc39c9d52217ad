' Stand-in for DevExpress.XtraRichEdit (not served here): the rich edit control over a WinForms RichTextBox (RTF text),
' positions in document units of 1/300 inch.
Namespace DevExpress.XtraRichEdit
    Public Enum RichEditViewType
        PrintLayout
        Draft
        Simple
    End Enum
    Public Enum DocumentLayoutUnit
        Document
        Twip
        Pixel
    End Enum

    Public Class RichEditControl
        Inherits RichTextBox
        Public Sub New()
            Document = New API.Native.Document(Me)
        End Sub
        Public ReadOnly Property Document As API.Native.Document
        ''' <summary>
        ''' Setting ActiveViewType changes nothing shown in this stub, unlike the real control,
        ''' which switches between its print layout, draft and simple views.
        ''' </summary>
        Public Property ActiveViewType As RichEditViewType
        Public Property LayoutUnit As DocumentLayoutUnit
        Public Property MenuManager As Object
        Public ReadOnly Property Views As Object = New DxBag()
        Public ReadOnly Property Options As Object = New DxBag()
        Public Property RtfText As String
            Get
                Return Rtf
            End Get
            Set(value As String)
                Rtf = value
            End Set
        End Property
        Public ReadOnly Property DpiX As Single
            Get
                Using g = CreateGraphics()
                    Return g.DpiX
                End Using
            End Get
        End Property
        Public ReadOnly Property DpiY As Single
            Get
                Using g = CreateGraphics()
                    Return g.DpiY
                End Using
            End Get
        End Property
        ''' <summary>The character position at a point given in document units.</summary>
        Public Function GetPositionFromPoint(p As Point) As API.Native.DocumentPosition
            Return New API.Native.DocumentPosition(GetCharIndexFromPosition(Office.Utils.Units.DocumentsToPixels(p, DpiX, DpiY)))
        End Function
        ''' <summary>The character's box in document units.</summary>
        Public Function GetBoundsFromPosition(pos As API.Native.DocumentPosition) As Rectangle
            ' The box is always 2 pixels wide and as tall as the control's font, not the measured
            ' bounds of the character that the real control returns.
            Dim p = GetPositionFromCharIndex(pos.ToInt())
            Return Office.Utils.Units.PixelsToDocuments(New Rectangle(p, New Size(2, Font.Height)), DpiX, DpiY)
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.API.Native
    Public Class DocumentPosition
        Private ReadOnly _pos As Integer
        Public Sub New(pos As Integer)
            _pos = pos
        End Sub
        Public Function ToInt() As Integer
            Return _pos
        End Function
        Public Overrides Function ToString() As String
            Return _pos.ToString()
        End Function
    End Class

    Public Class Document
        Private ReadOnly _box As RichTextBox
        Friend Sub New(box As RichTextBox)
            _box = box
        End Sub
        Public Property CaretPosition As DocumentPosition
            Get
                Return New DocumentPosition(_box.SelectionStart)
            End Get
            Set(value As DocumentPosition)
                _box.SelectionStart = value.ToInt() : _box.SelectionLength = 0
            End Set
        End Property
        Public Sub InsertText(pos As DocumentPosition, text As String)
            _box.Select(Math.Min(pos.ToInt(), _box.TextLength), 0)
            _box.SelectedText = text
        End Sub
        Public Property Text As String
            Get
                Return _box.Text
            End Get
            Set(value As String)
                _box.Text = value
            End Set
        End Property
        Public Property RtfText As String
            Get
                Return _box.Rtf
            End Get
            Set(value As String)
                _box.Rtf = value
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.Commands
End Namespace

Namespace DevExpress.Office.Utils
    ''' <summary>Pixels to and from document units (1/300 inch).</summary>
    Public Class Units
        Public Shared Function PixelsToDocuments(p As Point, dpiX As Single, dpiY As Single) As Point
            Return New Point(CInt(p.X * 300 / dpiX), CInt(p.Y * 300 / dpiY))
        End Function
        Public Shared Function DocumentsToPixels(p As Point, dpiX As Single, dpiY As Single) As Point
            Return New Point(CInt(p.X * dpiX / 300), CInt(p.Y * dpiY / 300))
        End Function
        Public Shared Function PixelsToDocuments(r As Rectangle, dpiX As Single, dpiY As Single) As Rectangle
            Return New Rectangle(PixelsToDocuments(r.Location, dpiX, dpiY), New Size(PixelsToDocuments(New Point(r.Width, r.Height), dpiX, dpiY)))
        End Function
        Public Shared Function DocumentsToPixels(r As Rectangle, dpiX As Single, dpiY As Single) As Rectangle
            Return New Rectangle(DocumentsToPixels(r.Location, dpiX, dpiY), New Size(DocumentsToPixels(New Point(r.Width, r.Height), dpiX, dpiY)))
        End Function
    End Class
End Namespace
