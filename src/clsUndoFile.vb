' Keeps a bounded undo history: each Add saves the whole project to a numbered temp file and
' records that file number against the time of the call. RestoreLast reopens the newest snapshot
' and drops it from the list. Once MaxUndo entries exist, each Add evicts the oldest entry and
' reuses its file number. Runs of assessment edits to the same option, level and link collapse
' into one undo point, and any other Add or restore resets that grouping. The undo button on
' frmMain is refreshed after each change.
Imports System.IO

Public Class clsUndo
    Private p_maxundo As Integer = 10
    ''' <summary>
    ''' Entries are keyed by Now(), so First() is the oldest and Last() the newest. Two Adds within
    ''' one clock tick would give a duplicate key, and SortedList.Add throws on that.
    ''' </summary>
    Private p_undoList As New SortedList(Of DateTime, clsUndoFile)
    Private p_freefile As Integer = 0


    Private p_lastlevel As Integer = 0
    Private p_lastopt As Integer = 0
    Private p_lastlinkkey As String = ""
    Private p_lastlinkdir As Integer = 0

    Public Property MaxUndo As Integer
        Get
            Return p_maxundo
        End Get
        Set(value As Integer)
            ' Setting MaxUndo clears the list, and a value of 0 makes Add do nothing.
            p_maxundo = value
            p_undoList.Clear()
            UpdateUndoButton()
        End Set
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return p_undoList.Count
        End Get
    End Property

    Public Sub Add(ByVal description As String)
        Dim undofile As clsUndoFile
        Dim firstundodate As KeyValuePair(Of DateTime, clsUndoFile)

        If p_maxundo = 0 Then Exit Sub

        'test if list is full: delete first one
        If p_undoList.Count = p_maxundo Then
            firstundodate = p_undoList.First()
            p_undoList.Remove(firstundodate.Key)
            p_freefile = firstundodate.Value.fileNo
        End If

        SaveFile(False, "", True, UndoFileName(p_freefile))

        undofile = New clsUndoFile(p_freefile, description)
        p_undoList.Add(Now(), undofile)

        p_freefile += 1

        UpdateUndoButton()

        ' Any description not starting with "Assessment" resets the grouping state, so the next
        ' assessment edit gets its own undo point.
        If Left(description, 10) <> "Assessment" Then ClearAssessmentUndo()

    End Sub


    Public Sub RestoreLast()
        Dim lastundo As KeyValuePair(Of DateTime, clsUndoFile)

        If p_undoList.Count > 0 Then
            lastundo = p_undoList.Last()
            ' The restored file's number becomes the next free one, so the next Add overwrites
            ' that now unlisted snapshot.
            p_freefile = lastundo.Value.fileNo
            OpenFile(UndoFileName(p_freefile), True, False)
            p_undoList.Remove(lastundo.Key)
            UpdateUndoButton()
            ClearAssessmentUndo()
        End If
    End Sub

    Public ReadOnly Property LastUndoDescription() As String
        Get
            Dim lastundo As KeyValuePair(Of DateTime, clsUndoFile)

            If p_undoList.Count > 0 Then
                lastundo = p_undoList.Last()
                Return "Undo last action (" & lastundo.Value.description & ")"
            Else
                Return "last change"
            End If

        End Get
    End Property

    Private Function UndoFileName(ByVal index As Integer) As String
        ' For example, index 3 gives temp3.calnetix in the current working directory.
        Return Directory.GetCurrentDirectory() & "\temp" & CStr(index) & ".calnetix"
    End Function

    Public Sub UpdateUndoButton()
        If p_undoList.Count = 0 Then
            frmMain.tlsbtnUndo.ToolTipText = ""
            frmMain.tlsbtnUndo.Enabled = False
        Else
            frmMain.tlsbtnUndo.ToolTipText = LastUndoDescription
            frmMain.tlsbtnUndo.Enabled = True
        End If
    End Sub

    Public Function AddNewAssessmentUndo(ByVal opt As Integer, ByVal level As Integer, ByVal linkkey As String, ByVal linkdir As Integer) As Boolean

        ' Repeated calls with identical arguments add one undo point and then return False. The
        ' reset state is 0, 0, "", 0, so a first call with exactly those values adds nothing.
        If (opt <> p_lastopt) Or (level <> p_lastlevel) Or (linkkey <> p_lastlinkkey) Or (linkdir <> p_lastlinkdir) Then
            p_lastopt = opt
            p_lastlevel = level
            p_lastlinkkey = linkkey
            p_lastlinkdir = linkdir
            Add("Assessment change for " & Links.GetApproachDescription(linkkey, linkdir, True))
            Return True
        Else
            Return False
        End If


    End Function

    Public Sub ClearAssessmentUndo()
        p_lastopt = 0
        p_lastlevel = 0
        p_lastlinkkey = ""
        p_lastlinkdir = 0
    End Sub


End Class

Public Class clsUndoFile


    Public fileNo As Integer
    Public description As String

    Public Sub New(ByVal vfileNo As Integer, ByVal vdescription As String)
        fileNo = vfileNo
        description = vdescription
    End Sub


End Class
