''' <summary>
''' Displays a help text file as a three-pane browser with a section list, a topic list and
''' formatted body text. A line that splits on "#" into at least three fields is a heading: field 1
''' names the section and field 2 the topic. Other lines are body text belonging to the heading
''' above them. LoadHelpFile reads the lines into p_lineData, filtering them when a search is
''' active, then calls LoadSections, LoadTopics and LoadHelpText in that order, and selection
''' changes re-run the later steps. ForceSection and ForceTopic, if set before loading, pick the
''' first selection.
''' </summary>
Friend Class frmHelp

    'Public declarations
    Public ForceSection As String = ""
    ''' <summary>
    ''' These are applied through ListBox.FindString, so they match the first item that begins with
    ''' the given text, ignoring case.
    ''' </summary>
    Public ForceTopic As String = ""

    'Private declarations
    Private p_SearchText As String
    ''' <summary>
    ''' Holds the help file split into lines, or only the matching blocks while a search is active.
    ''' LoadSections, LoadTopics and LoadHelpText all read it.
    ''' </summary>
    Private p_lineData() As String

    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load the help file
        p_SearchText = ""
        txtSearch.Text = ""
        ' Clearing the search first means the form opens on the whole file.
        LoadHelpFile()

    End Sub

    Private Sub lsbHelpSections_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lsbHelpSections.SelectedIndexChanged

        ' Topics must be rebuilt before the text, because LoadHelpText reads the selected topic.
        LoadTopics()
        LoadHelpText()

    End Sub

    Private Sub lsbHelpTopics_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lsbHelpTopics.SelectedIndexChanged

        LoadHelpText()

    End Sub

    ''' <summary>
    ''' Only stores the values. They take effect the next time LoadSections and LoadTopics run, such
    ''' as when the form loads.
    ''' </summary>
    Public Sub ForceSectionTopic(ByVal fsection As String, ByVal ftopic As String)

        ForceSection = fsection
        ForceTopic = ftopic

    End Sub

    Public Sub LoadTopics()

        Dim topic As String
        Dim cutoff As Integer
        Dim sc As String
        Dim tc As String
        Dim g As Graphics
        Dim s As SizeF
        Dim thissc As String
        Dim name() As String

        'Create a list of all topics for the section
        lsbHelpTopics.Items.Clear()

        ' With no section selected the topic list stays empty.
        If lsbHelpSections.SelectedIndex = -1 Then Exit Sub

        'Set the width of the listbox
        sc = lsbHelpSections.Items(lsbHelpSections.SelectedIndex)
        cutoff = 0
        For Each topic In p_lineData
            name = topic.Split("#")
            ' For example "x#Install#Setup" splits into "x", "Install" and "Setup", an upper bound
            ' of 2. Text before the first "#" is ignored.
            If name.GetUpperBound(0) >= 2 Then
                'check the section name
                thissc = name(1)
                ' Every heading with this section is gathered, even if the headings are not next
                ' to each other in the file.
                If thissc = sc Then
                    tc = name(2)
                    lsbHelpTopics.Items.Add(tc)
                    g = Me.CreateGraphics
                    s = g.MeasureString(tc, lsbHelpTopics.Font)
                    ' The list is later set to the widest measured text, with no padding added.
                    If s.Width > cutoff Then
                        cutoff = s.Width
                    End If
                    g.Dispose()
                End If
            End If
        Next topic
        lsbHelpTopics.Left = lsbHelpSections.Left + lsbHelpSections.Width
        lsbHelpTopics.Width = cutoff
        ' Selecting an item fires lsbHelpTopics_SelectedIndexChanged, which loads the text. The
        ' FindString match below can then move the selection to ForceTopic.
        lsbHelpTopics.SelectedIndex = 0
        Dim T As Integer = lsbHelpTopics.FindString(ForceTopic)
        If T >= 0 Then
            lsbHelpTopics.SelectedIndex = T
        End If

    End Sub

    Public Sub LoadSections()

        'Create a list of topics
        'first extract the section names
        Dim afound As String
        Dim lss As String
        Dim name() As String
        Dim cutoff As Integer
        Dim g As Graphics
        Dim s As SizeF
        Dim fs As Integer

        lss = ""
        cutoff = 0

        lsbHelpSections.Items.Clear()
        For Each afound In p_lineData
            name = afound.Split("#")
            If name.GetUpperBound(0) >= 2 Then
                'add the section name if it is new
                If name(1) <> lss Then
                    lsbHelpSections.Items.Add(name(1))
                    lss = name(1)

                    g = Me.CreateGraphics
                    s = g.MeasureString(name(1), lsbHelpSections.Font)

                    If s.Width > cutoff Then
                        cutoff = s.Width
                    End If
                    g.Dispose()

                End If
            End If
        Next afound
        lsbHelpSections.Width = cutoff

        'Set the current section
        If lss <> "" Then
            lsbHelpSections.SelectedIndex = 0
            fs = lsbHelpSections.FindString(ForceSection)
            If fs >= 0 Then
                lsbHelpSections.SelectedIndex = fs
            End If
        End If

    End Sub

    Public Sub LoadHelpText()

        Dim name() As String
        Dim sproperhelptext As String = ""
        Dim afound As String
        Dim ss As String
        Dim st As String
        Dim found As Boolean
        Dim startIndx As Integer
        Dim indx As Integer
        Dim slen As Integer

        'Position the richtexthelp
        richtxtHelp.Left = lsbHelpTopics.Left + lsbHelpTopics.Width
        ' Widens the form so the three panes sit side by side.
        Me.Width = richtxtHelp.Left + richtxtHelp.Width

        'Get the help
        If lsbHelpSections.SelectedIndex > -1 Then
            ss = CType(lsbHelpSections.Items(lsbHelpSections.SelectedIndex), String)
            ' Reads the topic selection that LoadTopics made for the current section.
            st = CType(lsbHelpTopics.Items(lsbHelpTopics.SelectedIndex), String)

            'now find this heading!
            found = False
            ' Collects the body lines that follow the first heading matching both section and
            ' topic, up to the next heading.
            For Each afound In p_lineData
                name = afound.Split("#")
                If name.GetUpperBound(0) >= 2 Then
                    If name(1) = ss And name(2) = st Then
                        found = True
                    ElseIf found = True Then
                        Exit For
                    End If
                ElseIf found = True Then
                    ' A body line with a single "#" keeps only the text before it.
                    sproperhelptext = sproperhelptext & name(0) & vbCrLf
                End If

            Next afound

        End If

        richtxtHelp.Clear()
        richtxtHelp.Text = sproperhelptext
        ' Each pass keeps the styles already applied. For "<b><i>word", the "<b>" pass bolds
        ' "<i>word", and the "<i>" pass then adds italic to "word" while keeping the bold.
        Me.FormatText(richtxtHelp, "<b>")
        Me.FormatText(richtxtHelp, "<i>")
        Me.FormatText(richtxtHelp, "<u>")
        Me.FormatText(richtxtHelp, "<r>")

        'Add a search
        If p_SearchText.Length > 0 Then

            'find a string
            startIndx = 0
            Do While True
                indx = 0
                ' Searches for whole words only, the same rule LoadHelpFile uses to keep blocks.
                ' Each search resumes just past the previous match and stops when Find returns -1.
                indx = richtxtHelp.Find(p_SearchText, startIndx, RichTextBoxFinds.WholeWord)
                If indx >= 0 Then

                    'Highlight the found text
                    richtxtHelp.SelectionBackColor = Color.Yellow
                    slen = p_SearchText.Length
                    richtxtHelp.Select(indx, slen)

                    'prepare for the next search
                    startIndx = indx + slen

                Else

                    Exit Do

                End If
            Loop
        End If

    End Sub
    ''' <summary>
    ''' Clearing the search and reloading brings back the full, unfiltered file.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        p_SearchText = ""
        txtSearch.Text = p_SearchText

        LoadHelpFile()

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        p_SearchText = txtSearch.Text

        LoadHelpFile()

    End Sub

    Private Sub LoadHelpFile()

        Dim filename As String
        Dim BIGricTextBox As String
        Dim name() As String
        Dim found As Boolean
        Dim inSearch As Boolean
        Dim lsBlock As String
        Dim lsResult As String
        Dim rtbOneHeading As System.Windows.Forms.RichTextBox
        Dim n As Integer
        Dim rtbAllHeadings As System.Windows.Forms.RichTextBox
        Dim afound As String

        'Get the path of the help file
        filename = My.Application.Info.DirectoryPath & "\" & "NFAhelp.txt"

        'Load the file if it exists
        If Not System.IO.File.Exists(filename) Then

            'Show an error message if the file does not exist
            MsgBox("Help file not found", MsgBoxStyle.Exclamation)
            Me.Close()
            Exit Sub

        End If

        'Populate the help information
        BIGricTextBox = My.Computer.FileSystem.ReadAllText(filename)
        ' Lines are split on CR+LF pairs only.
        p_lineData = Split(BIGricTextBox, vbCrLf)

        ' Keeps each heading together with its body lines when the search word appears in the
        ' section name, the topic name or any body line. With the heading "a#Print#Options", the
        ' body line "Choose paper" and the search "paper", that whole block is kept.
        If p_SearchText.Length > 0 Then

            Me.Cursor = Cursors.WaitCursor

            inSearch = False
            found = False
            lsBlock = ""
            lsResult = ""

            For Each afound In p_lineData

                name = afound.Split("#")

                ' Each heading ends the previous block, which is added to the result if it
                ' matched. Body lines before the first heading form a block of their own.
                If name.GetUpperBound(0) >= 2 Then

                    'if found then add the last block of lines
                    If found Then
                        lsResult = lsResult & lsBlock
                    End If

                    'start a new search block
                    found = False
                    lsBlock = afound & vbCrLf

                    'Create a rich text box to search the heading
                    rtbOneHeading = New System.Windows.Forms.RichTextBox

                    'Search the section and topic names
                    For n = 1 To 2

                        rtbOneHeading.Text = name(n)
                        If rtbOneHeading.Find(p_SearchText, 0, RichTextBoxFinds.WholeWord) >= 0 Then
                            found = True
                        End If

                    Next
                    rtbOneHeading.Dispose()

                Else

                    'everything else
                    lsBlock = lsBlock & name(0) & vbCrLf

                    rtbAllHeadings = New System.Windows.Forms.RichTextBox
                    rtbAllHeadings.Text = name(0)
                    If rtbAllHeadings.Find(p_SearchText, 0, RichTextBoxFinds.WholeWord) >= 0 Then
                        found = True
                    End If
                    rtbAllHeadings.Dispose()

                End If
            Next afound

            'add the final block of lines
            If found Then
                lsResult = lsResult & lsBlock
            End If

            'set the modified string
            p_lineData = Split(lsResult, vbCrLf)
            Me.Cursor = Cursors.Default

        End If

        ' The order matters: topics depend on the selected section, and the text depends on both
        ' selections.
        Me.LoadSections()
        Me.LoadTopics()
        Me.LoadHelpText()

    End Sub

    ''' <summary>
    ''' Turns each marker into a style for the text that follows it, up to the next space, period,
    ''' CR or LF. For example, "Press &lt;b&gt;Save. now" becomes "Press Save. now" with "Save" in
    ''' bold.
    ''' </summary>
    Private Sub FormatText(ByRef rtb As System.Windows.Forms.RichTextBox, ByVal formatCode As String)

        Dim startIndx As Integer
        Dim indx As Integer
        Dim slen As Integer
        Dim indx_end As Integer
        Dim sp As Integer
        Dim currentFont As Font
        rtb.ReadOnly = False

        'find each format code
        startIndx = 0
        Do While True
            indx = 0
            indx = rtb.Find(formatCode, startIndx, RichTextBoxFinds.None)
            If indx >= 0 Then

                slen = formatCode.Length
                sp = indx + slen

                'find an end point
                indx_end = rtb.Find(New Char() {" "c, "."c, vbCr, vbLf}, sp)
                If indx_end < 0 Then
                    indx_end = rtb.TextLength
                End If

                'find the correct font style
                rtb.Select(indx_end - 1, 1)
                currentFont = rtb.SelectionFont
                rtb.Select(sp, indx_end - sp)

                'Keep the existing formatting style of the text
                Dim xfs As New System.Drawing.FontStyle
                With currentFont
                    ' In VB, CInt(True) is -1, so negating it gives 1 for a set style. The weights
                    ' 1, 2 and 4 are the FontStyle values for Bold, Italic and Underline.
                    xfs = CType(xfs + (-CInt(.Bold)) * 1, System.Drawing.FontStyle)
                    xfs = CType(xfs + (-CInt(.Italic)) * 2, System.Drawing.FontStyle)
                    xfs = CType(xfs + (-CInt(.Underline)) * 4, System.Drawing.FontStyle)
                End With

                'Add the style of this format code
                Select Case formatCode
                    Case "<b>" : xfs = CType(xfs + 1, System.Drawing.FontStyle)
                    Case "<i>" : xfs = CType(xfs + 2, System.Drawing.FontStyle)
                    Case "<u>" : xfs = CType(xfs + 4, System.Drawing.FontStyle)
                    ' Red changes only the color and leaves the font style as it is.
                    Case "<r>" : rtb.SelectionColor = Color.Red
                End Select
                rtb.SelectionFont = New Font(currentFont, xfs)

                'Remove the formatcode
                rtb.Select(indx, slen)
                ' Deleting the marker shifts the rest of the text left by slen. Restarting at indx
                ' below therefore catches a marker that directly follows.
                rtb.SelectedText = ""

                startIndx = indx

            Else
                Exit Do
            End If
        Loop
        ' The box is made editable at the start so the markers can be removed, then set back to
        ' read-only here.
        rtb.ReadOnly = True

    End Sub

End Class
