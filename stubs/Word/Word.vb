' Stand-in for the Microsoft Word interop assembly (Microsoft.Office.Interop.Word), which no registry serves,
' for a machine without Microsoft Word. It has only the types and members that the report (frmReport and
' Draw.WriteText) calls, and it is not Word: it lays nothing out and computes nothing. A document is kept in
' memory in the order things happen: the selection only appends at the end, as the report uses it. It keeps
' the typed text with its font (size, bold, italic, underline, border), the paragraph breaks with each
' paragraph's style name, alignment, indent and keep-with-next, the page breaks, each pasted picture with its
' size in points, and the header and footer text (a field stays as its code in braces).
' SaveAs writes the document as one plain HTML page to exactly the path given (whatever its extension, e.g.
' .docx), the header at its top and the footer at its end, and each picture as a PNG file beside it
' (<path without extension>_pic<n>.png).

Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Text
Imports System.Windows.Forms

Namespace Microsoft.Office.Interop.Word

    Public Enum WdHeaderFooterIndex
        wdHeaderFooterPrimary = 1
    End Enum

    Public Enum WdParagraphAlignment
        wdAlignParagraphLeft = 0
        wdAlignParagraphCenter = 1
        wdAlignParagraphJustify = 3
    End Enum

    Public Enum WdUnderline
        wdUnderlineNone = 0
        wdUnderlineSingle = 1
    End Enum

    Public Enum WdLineStyle
        wdLineStyleNone = 0
        wdLineStyleSingle = 1
    End Enum

    Public Enum WdBreakType
        wdPageBreak = 7
    End Enum

    Public Enum WdFieldType
        wdFieldEmpty = -1
    End Enum

    Public Class Application
        Friend ActiveDocument As Document

        Public ReadOnly Property Documents As New Documents(Me)

        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveDocument.Selection
            End Get
        End Property

        ''' <summary>No Word process to end.</summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Documents
        Private ReadOnly app As Application

        Friend Sub New(app As Application)
            Me.app = app
        End Sub

        ''' <summary>A new empty document, which becomes the active one (as in Word).</summary>
        Public Function Add() As Document
            Dim doc As New Document(app)
            doc.Activate()
            Return doc
        End Function
    End Class

    Public Class Document
        Private ReadOnly app As Application
        Friend ReadOnly Selection As New Selection

        ''' <summary>One section, as in a new Word document.</summary>
        Public ReadOnly Property Sections As Section() = {New Section}

        Friend Sub New(app As Application)
            Me.app = app
        End Sub

        Public Sub Activate()
            app.ActiveDocument = Me
        End Sub

        ''' <summary>The pictures in the document body.</summary>
        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes(Selection.Body)
            End Get
        End Property

        ''' <summary>Writes the document as HTML to exactly FileName, and its pictures beside it.</summary>
        Public Sub SaveAs(FileName As String)
            Dim pics As Integer = 0
            Dim html As New StringBuilder("<!DOCTYPE html>" & vbLf & "<html><head><meta charset=""utf-8""><style>" &
                "p,div,h1,h2,h3,h4,h5,h6{white-space:pre-wrap;margin:0;min-height:1.2em}</style></head>" & vbLf)
            html.Append("<body style=""margin-left:" & Pt(Selection.PageSetup.LeftMargin) & ";margin-right:" &
                Pt(Selection.PageSetup.RightMargin) & """>" & vbLf)
            Write(html, Sections(0).Header.Range.Story, "div", FileName, pics)
            Write(html, Selection.Body, "p", FileName, pics)
            Write(html, Sections(0).Footer.Range.Story, "div", FileName, pics)
            html.Append("</body></html>" & vbLf)
            File.WriteAllText(FileName, html.ToString())
        End Sub

        ''' <summary>Nothing to close: the document is dropped with its variable.</summary>
        Public Sub Close()
        End Sub

        ' A story is a list of ParagraphFormat (a paragraph starts), String (a run of text, already HTML) and
        ' InlineShape items.
        Private Shared Sub Write(html As StringBuilder, story As List(Of Object), tagName As String, fileName As String, ByRef pics As Integer)
            Dim tag As String = Nothing
            For Each item As Object In story
                If TypeOf item Is ParagraphFormat Then
                    Dim p As ParagraphFormat = DirectCast(item, ParagraphFormat)
                    If tag IsNot Nothing Then html.Append("</" & tag & ">" & vbLf)
                    ' A paragraph with style "Heading n" becomes <hn>; the style name is kept in the title.
                    tag = If(p.Style.StartsWith("Heading "), "h" & p.Style.Substring(8), tagName)
                    html.Append("<" & tag)
                    If p.Style <> "" Then html.Append(" title=""" & WebUtility.HtmlEncode(p.Style) & """")
                    html.Append(" style=""text-align:" & p.Alignment.ToString().Substring(16).ToLowerInvariant() &
                        ";margin-left:" & Pt(p.LeftIndent))
                    If p.KeepWithNext <> 0 Then html.Append(";page-break-after:avoid")
                    If p.PageBreakBefore Then html.Append(";page-break-before:always;border-top:2px dashed gray")
                    html.Append(""">")
                ElseIf TypeOf item Is InlineShape Then
                    Dim shape As InlineShape = DirectCast(item, InlineShape)
                    If shape.Png Is Nothing Then
                        html.Append("<hr>")
                    Else
                        pics += 1
                        Dim picFile As String = Path.ChangeExtension(fileName, Nothing) & "_pic" & pics & ".png"
                        File.WriteAllBytes(picFile, shape.Png)
                        html.Append("<img src=""" & Uri.EscapeDataString(picFile.Substring(picFile.LastIndexOfAny({"/"c, "\"c}) + 1)) &
                            """ style=""width:" & Pt(shape.Width) & ";height:" & Pt(shape.Height) & """>")
                    End If
                Else
                    html.Append(item)
                End If
            Next
            html.Append("</" & tag & ">" & vbLf)
        End Sub

        Friend Shared Function Pt(value As Single) As String
            Return value.ToString("0.##", CultureInfo.InvariantCulture) & "pt"
        End Function
    End Class

    Public Class Section
        Friend ReadOnly Header As New HeaderFooter
        Friend ReadOnly Footer As New HeaderFooter

        ''' <summary>The header (only the primary one is named by the report).</summary>
        Public ReadOnly Property Headers(Index As WdHeaderFooterIndex) As HeaderFooter
            Get
                Return Header
            End Get
        End Property

        ''' <summary>The footer (only the primary one is named by the report).</summary>
        Public ReadOnly Property Footers(Index As WdHeaderFooterIndex) As HeaderFooter
            Get
                Return Footer
            End Get
        End Property
    End Class

    Public Class HeaderFooter
        Public ReadOnly Property Range As New Range
    End Class

    ''' <summary>The whole of a header or footer story.</summary>
    Public Class Range
        Friend ReadOnly Story As New List(Of Object) From {New ParagraphFormat}

        Public ReadOnly Property Font As New Font

        Public ReadOnly Property ParagraphFormat As ParagraphFormat
            Get
                Return DirectCast(Story(0), ParagraphFormat)
            End Get
        End Property

        ''' <summary>Replaces the story's text, in the range's font.</summary>
        Public WriteOnly Property Text As String
            Set(value As String)
                Story.RemoveRange(1, Story.Count - 1)
                Story.Add(Font.Span(value))
            End Set
        End Property

        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes(Story)
            End Get
        End Property

        Public ReadOnly Property Fields As New Fields
    End Class

    Public Class Fields
        ''' <summary>Adds the field to Range as its code in braces (the way Word shows field codes); nothing
        ''' is evaluated.</summary>
        Public Sub Add(Range As Range, Type As WdFieldType, Text As String, PreserveFormatting As Boolean)
            Range.Story.Add(Range.Font.Span("{" & Text & "}"))
        End Sub
    End Class

    Public Class InlineShapes
        Private ReadOnly story As List(Of Object)

        Friend Sub New(story As List(Of Object))
            Me.story = story
        End Sub

        Public Sub AddHorizontalLineStandard()
            story.Add(New InlineShape)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of InlineShape)
            Return story.OfType(Of InlineShape)().GetEnumerator()
        End Function
    End Class

    ''' <summary>A pasted picture (encoded as PNG when pasted), or a horizontal line (no picture).</summary>
    Public Class InlineShape
        Friend ReadOnly Png As Byte()

        ''' <summary>In points.</summary>
        Public Property Height As Single
        ''' <summary>In points.</summary>
        Public Property Width As Single

        Friend Sub New()
        End Sub

        Friend Sub New(image As Image)
            Using ms As New MemoryStream
                image.Save(ms, ImageFormat.Png)
                Png = ms.ToArray()
            End Using
            ' Mono's bitmaps have 0 dpi; 96, a new bitmap's resolution in .NET, stands for it.
            Width = image.Width * 72.0F / If(image.HorizontalResolution > 0, image.HorizontalResolution, 96.0F)
            Height = image.Height * 72.0F / If(image.VerticalResolution > 0, image.VerticalResolution, 96.0F)
        End Sub
    End Class

    Public Class Selection
        ''' <summary>The document body (see Document.Write).</summary>
        Friend ReadOnly Body As New List(Of Object) From {New ParagraphFormat}
        Private current As ParagraphFormat = DirectCast(Body(0), ParagraphFormat)

        Public ReadOnly Property PageSetup As New PageSetup
        ''' <summary>The font of the text typed from now on.</summary>
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Paragraphs As New Paragraphs(Me)

        ''' <summary>The format of the paragraph being typed.</summary>
        Public ReadOnly Property ParagraphFormat As ParagraphFormat
            Get
                Return current
            End Get
        End Property

        ''' <summary>The style name of the paragraph being typed.</summary>
        Public WriteOnly Property Style As String
            Set(value As String)
                current.Style = value
            End Set
        End Property

        Public Sub TypeText(Text As String)
            Body.Add(Font.Span(Text))
        End Sub

        ''' <summary>Ends the paragraph; the next one has its format, and no style name (the styles the report
        ''' uses, Normal and Heading n, are followed by Normal in Word).</summary>
        Public Sub TypeParagraph()
            current = New ParagraphFormat With {.Alignment = current.Alignment, .KeepWithNext = current.KeepWithNext,
                .LeftIndent = current.LeftIndent}
            Body.Add(current)
        End Sub

        ''' <summary>Starts a new paragraph on a new page.</summary>
        Public Sub InsertBreak(Type As WdBreakType)
            TypeParagraph()
            current.PageBreakBefore = True
        End Sub

        ''' <summary>Inserts the clipboard's image as a picture; when the clipboard holds none (as under Mono,
        ''' whose clipboard carries no image within the process), notes in the text that a picture was
        ''' pasted.</summary>
        Public Sub Paste()
            Dim image As Image = Clipboard.GetImage()
            If image Is Nothing Then
                Body.Add(WebUtility.HtmlEncode("[picture pasted; the clipboard held no image]"))
            Else
                Body.Add(New InlineShape(image))
            End If
        End Sub
    End Class

    Public Class Paragraphs
        Private ReadOnly selection As Selection

        Friend Sub New(selection As Selection)
            Me.selection = selection
        End Sub

        ''' <summary>Indents the paragraph one step (a default tab stop, 36 pt, as in Word).</summary>
        Public Sub Indent()
            selection.ParagraphFormat.LeftIndent += 36
        End Sub

        Public Sub Outdent()
            selection.ParagraphFormat.LeftIndent -= 36
        End Sub
    End Class

    Public Class ParagraphFormat
        Public Property Alignment As WdParagraphAlignment
        ''' <summary>Non-zero (Word's -1 = True): kept on the page of the next paragraph.</summary>
        Public Property KeepWithNext As Integer
        Friend Style As String = ""
        Friend LeftIndent As Single
        Friend PageBreakBefore As Boolean
    End Class

    Public Class PageSetup
        ''' <summary>In points.</summary>
        Public Property LeftMargin As Single
        ''' <summary>In points.</summary>
        Public Property RightMargin As Single
    End Class

    Public Class Font
        ''' <summary>In points.</summary>
        Public Property Size As Single
        Public Property Bold As Integer
        Public Property Italic As Integer
        Public Property Underline As WdUnderline
        ''' <summary>The border around the characters.</summary>
        Public ReadOnly Property Borders As New Borders

        ''' <summary>Text in this font, as HTML.</summary>
        Friend Function Span(text As String) As String
            Dim css As String = ""
            If Size <> 0 Then css &= "font-size:" & Document.Pt(Size) & ";"
            If Bold <> 0 Then css &= "font-weight:bold;"
            If Italic <> 0 Then css &= "font-style:italic;"
            If Underline <> WdUnderline.wdUnderlineNone Then css &= "text-decoration:underline;"
            If Borders.OutsideLineStyle <> WdLineStyle.wdLineStyleNone Then css &= "border:1px solid;"
            Return "<span style=""" & css & """>" & WebUtility.HtmlEncode(text) & "</span>"
        End Function
    End Class

    Public Class Borders
        Public Property OutsideLineStyle As WdLineStyle
    End Class

End Namespace
