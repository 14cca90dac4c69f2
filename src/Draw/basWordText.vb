Imports Word = Microsoft.Office.Interop.Word

Namespace Draw

    Public Module basWordText

        ''' <summary>
        ''' Types text at the end of the Word report in the given font (bold, italic: 0 or 1), underline and
        ''' character border, giving the paragraph the style when one is named and the alignment when it is not
        ''' Left (the argument every plain call passes; the report sets Center and Justify itself in between,
        ''' frmReport.vb:553, 604). newParagraph ends the paragraph; False lets the next call go on in the same line.
        ''' </summary>
        Public Sub WriteText(ByVal docApp As Word.Application, ByVal text As String, ByVal fontSize As Integer, ByVal bold As Integer, ByVal italic As Integer, ByVal underline As Word.WdUnderline, ByVal border As Word.WdLineStyle, ByVal styleName As String, ByVal alignment As Word.WdParagraphAlignment, ByVal newParagraph As Boolean)
            With docApp.Selection
                If styleName <> "" Then .Style = styleName
                If alignment <> Word.WdParagraphAlignment.wdAlignParagraphLeft Then .ParagraphFormat.Alignment = alignment
                .Font.Size = fontSize
                .Font.Bold = bold
                .Font.Italic = italic
                .Font.Underline = underline
                .Font.Borders.OutsideLineStyle = border
                .TypeText(text)
                If newParagraph Then .TypeParagraph()
            End With
        End Sub

    End Module

End Namespace
