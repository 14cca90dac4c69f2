' Holds one assessment record: six integer fields that form its composite key, LOS, change and
' confidence strings that setters snap to allowed values through Links, and free-text comments,
' scores and weighting factors. The key is built once and cached, so Key reflects the fields as
' they were when SetKey last ran. ThruPut, LOSChange and LOSChange_post are matched against lists
' that depend on Mode and Level, so those two must be set first, and CloneAssessment keeps that
' order. Helper checks report whether any comment text exists and whether the record carries no
' change at all.
Imports System.Math
Public Class clsAssessment
    ''' <summary>
    ''' Cached composite key; stays Nothing until Key or SetKey builds it, and is not rebuilt when
    ''' the key fields change afterwards.
    ''' </summary>
    Private p_Key As String
    Private p_LinkDirection As Integer
    Private p_OptionNum As Integer
    ''' <summary>
    ''' Initialised from CurrentOptions each time an instance is created, so a new record takes
    ''' whatever type is current at that moment.
    ''' </summary>
    Private p_AssessmentType As Integer = CurrentOptions.CALNETIX_Type
    Private p_Mode As Integer
    Private p_Period As Integer
    Private p_Level As Integer
    ''' <summary>
    ''' Text fields start as a single space rather than empty; IsNoChange trims, so this default
    ''' counts as blank there.
    ''' </summary>
    Private p_ThruPut As String = " "
    Private p_BaseThruPut As String = " "
    Private p_BaseLOS As String = " "
    Private p_OptionLOS As String = " "
    Private p_LOS2 As String = " "
    Private p_LOSChange As String = " "
    Private p_Confidence As String = " "
    Private p_LOS_post As String = " "
    Private p_LOSChange_post As String = " "
    Private p_Confidence_post As String = " "
    Private p_CommentsA As String = ""
    Private p_CommentsB As String = ""
    Private p_CommentsC As String = ""
    Private p_RelLOS As String
    Private p_RPF, p_REF, p_MSF, p_PeriodWeighting As Single
    Private p_WorstScore As Single
    Private p_BestScore As Single
    Private p_WorstScore_post As Single
    Private p_BestScore_post As Single
    Private p_OG As Single

    Public Sub New()

    End Sub
    Public ReadOnly Property Key() As String
        Get
            ' Builds the key lazily on first read; later changes to LinkDirection, Mode, Level or
            ' the other key fields are not reflected until SetKey runs again.
            If IsNothing(p_Key) Then
                Call SetKey()
            End If

            Key = p_Key
        End Get
    End Property
    Public Sub SetKey()
        Dim s As String
        ' The six numbers are joined with "|" in the order shown, so different fields always give
        ' different keys; for example 1, 2, 0, 3, 1, 2 gives "1|2|0|3|1|2".
        s = CStr(LinkDirection) & "|" & CStr(OptionNum) & "|" & CStr(AssessmentType) & "|" & CStr(Mode) & "|" & CStr(Period) & "|" & CStr(Level)

        p_Key = s
    End Sub

    Public Property LinkDirection() As Integer
        Get
            LinkDirection = p_LinkDirection
        End Get
        Set(value As Integer)
            p_LinkDirection = value
        End Set
    End Property
    Public Property OptionNum() As Integer
        Get
            OptionNum = p_OptionNum
        End Get
        Set(value As Integer)
            p_OptionNum = value
        End Set
    End Property
    Public Property AssessmentType() As Integer
        Get
            AssessmentType = p_AssessmentType
        End Get
        Set(value As Integer)
            p_AssessmentType = value
        End Set
    End Property
    Public Property Mode() As Integer
        Get
            Mode = p_Mode
        End Get
        Set(value As Integer)
            p_Mode = value
        End Set
    End Property
    Public Property Period() As Integer
        Get
            Period = p_Period
        End Get
        Set(value As Integer)
            p_Period = value
        End Set
    End Property
    Public Property Level() As Integer
        Get
            Level = p_Level
        End Get
        Set(value As Integer)
            p_Level = value
        End Set
    End Property
    Public Property ThruPut() As String
        Get
            ' Reading can rewrite the stored value: if it is not in the list for the current mode,
            ' for example after Mode changed, it is replaced with the nearest entry before being
            ' returned.
            If Not Links.GetThruPutList(p_Mode).Contains(p_ThruPut) Then
                p_ThruPut = GetClosestThruputMatch(p_ThruPut, p_Mode)
            End If
            ThruPut = p_ThruPut
        End Get
        Set(value As String)
            ' Stores the value as is when the current mode's list contains it, otherwise the
            ' nearest entry; a Nothing value not in the list leaves the old value in place. Mode
            ' must be set beforehand because the list depends on it.
            If Links.GetThruPutList(p_Mode).Contains(value) Then
                p_ThruPut = value
            Else
                If value IsNot Nothing Then
                    p_ThruPut = GetClosestThruputMatch(value, p_Mode)
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Picks the list entry whose leading number is nearest the largest number in the input; ties
    ''' keep the earlier entry, and an empty list gives a single space. For example, input "2 x 400"
    ''' splits into 2, 0 and 400, so the target is 400; against entries "300 vph" and "450 vph" the
    ''' differences are 100 and 50, giving "450 vph".
    ''' </summary>
    Private Function GetClosestThruputMatch(thruput As String, mode As Integer) As String

        Dim myDiff, myDiffCompare, myTPCompare As Integer
        Dim myClosest As String
        Dim myTPVal As Integer
        Dim myTPSplit() As String
        Dim myTPMax As Integer = 0

        myTPSplit = thruput.Split(" "c)
        For Each myTPPart As String In myTPSplit
            ' Val reads only a leading number, so non-numeric parts give 0, and with the maximum
            ' starting at 0 the target never falls below 0.
            myTPVal = CInt(Val(myTPPart))
            If myTPVal > myTPMax Then myTPMax = myTPVal
        Next
        ' A starting difference of 100000 means an entry that far or farther from the target is
        ' never chosen.
        myDiff = 100000
        myClosest = " "
        For Each myTP In Links.GetThruPutList(mode)
            ' Only the first space-separated word of each entry is compared.
            myTPCompare = CInt(Val(myTP.Split(" "c)(0)))
            myDiffCompare = Abs(myTPCompare - myTPMax)
            If myDiffCompare < myDiff Then
                myDiff = myDiffCompare
                myClosest = myTP
            End If
        Next

        Return myClosest
    End Function
    Public Property BaseThruPut() As String
        Get
            BaseThruPut = p_BaseThruPut
        End Get
        Set(value As String)
            p_BaseThruPut = value
        End Set
    End Property
    Public Property BaseLOS() As String
        Get
            BaseLOS = p_BaseLOS
        End Get
        Set(value As String)
            ' The LOS setters store whatever Links.GetClosestLOS returns, not the raw input.
            p_BaseLOS = Links.GetClosestLOS(value)
        End Set
    End Property
    Public Property OptionLOS() As String
        Get
            OptionLOS = p_OptionLOS
        End Get
        Set(value As String)
            p_OptionLOS = Links.GetClosestLOS(value)
        End Set
    End Property
    Public Property LOS2() As String
        Get
            LOS2 = p_LOS2
        End Get
        Set(value As String)
            p_LOS2 = Links.GetClosestLOS(value)
        End Set
    End Property
    Public Property LOSChange() As String
        Get
            LOSChange = p_LOSChange
        End Get
        Set(value As String)
            ' Uses p_Level, as LOSChange_post does, so Level must be set before either property
            ' for the match to use the right level.
            p_LOSChange = Links.GetClosestChange(p_Level, value)
        End Set
    End Property
    Public Property Confidence() As String
        Get
            Confidence = p_Confidence
        End Get
        Set(value As String)
            p_Confidence = Links.GetClosestConfidence(value)
        End Set
    End Property
    Public Property LOS_post() As String
        Get
            LOS_post = p_LOS_post
        End Get
        Set(value As String)
            p_LOS_post = Links.GetClosestLOS(value)
        End Set
    End Property
    Public Property LOSChange_post() As String
        Get
            LOSChange_post = p_LOSChange_post
        End Get
        Set(value As String)
            p_LOSChange_post = Links.GetClosestChange(p_Level, value)
        End Set
    End Property
    Public Property Confidence_post() As String
        Get
            Confidence_post = p_Confidence_post
        End Get
        Set(value As String)
            p_Confidence_post = Links.GetClosestConfidence(value)
        End Set
    End Property
    Public Property CommentsA() As String
        Get
            CommentsA = p_CommentsA
        End Get
        Set(value As String)
            p_CommentsA = value
        End Set
    End Property
    Public Property CommentsB() As String
        Get
            CommentsB = p_CommentsB
        End Get
        Set(value As String)
            p_CommentsB = value
        End Set
    End Property
    Public Property CommentsC() As String
        Get
            CommentsC = p_CommentsC
        End Get
        Set(value As String)
            p_CommentsC = value
        End Set
    End Property
    ''' <summary>
    ''' Only an exactly empty string counts as no comment; a space or other whitespace counts as
    ''' existing text.
    ''' </summary>
    Public Function CommentsExist() As Boolean
        If p_CommentsA <> "" Then Return True
        If p_CommentsB <> "" Then Return True
        If p_CommentsC <> "" Then Return True
        Return False
    End Function
    Public Property WorstScore() As Single
        Get
            WorstScore = p_WorstScore
        End Get
        Set(value As Single)
            p_WorstScore = value
        End Set
    End Property
    Public Property BestScore() As Single
        Get
            BestScore = p_BestScore
        End Get
        Set(value As Single)
            p_BestScore = value
        End Set
    End Property
    Public Property OG() As Single
        Get
            OG = p_OG
        End Get
        Set(value As Single)
            p_OG = value
        End Set
    End Property
    Public Property WorstScore_post() As Single
        Get
            WorstScore_post = p_WorstScore_post
        End Get
        Set(value As Single)
            p_WorstScore_post = value
        End Set
    End Property
    Public Property BestScore_post() As Single
        Get
            BestScore_post = p_BestScore_post
        End Get
        Set(value As Single)
            p_BestScore_post = value
        End Set
    End Property

    Public Property RelLOS() As String
        Get
            RelLOS = p_RelLOS
        End Get
        Set(value As String)
            p_RelLOS = value
        End Set
    End Property
    Public Property RPF() As Single
        Get
            RPF = p_RPF
        End Get
        Set(value As Single)
            p_RPF = value
        End Set
    End Property
    Public Property REF() As Single
        Get
            REF = p_REF
        End Get
        Set(value As Single)
            p_REF = value
        End Set
    End Property
    Public Property MSF() As Single
        Get
            MSF = p_MSF
        End Get
        Set(value As Single)
            p_MSF = value
        End Set
    End Property
    Public Property PeriodWeighting() As Single
        Get
            PeriodWeighting = p_PeriodWeighting
        End Get
        Set(value As Single)
            p_PeriodWeighting = value
        End Set
    End Property
    ''' <summary>
    ''' True only when LOSChange, LOSChange_post and OptionLOS are all blank after trimming;
    ''' BaseLOS, LOS2 and the scores are not examined.
    ''' </summary>
    Public Function IsNoChange() As Boolean
        If p_LOSChange.Trim <> "" Then Return False
        If p_LOSChange_post.Trim <> "" Then Return False
        If p_OptionLOS.Trim <> "" Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Copies every field through the public properties, so setters run again: LOS, change and
    ''' confidence values are re-matched through Links, and ThruPut is read through its normalising
    ''' getter. Level and Mode are assigned before LOSChange, LOSChange_post and ThruPut for that
    ''' reason.
    ''' </summary>
    Public Function CloneAssessment() As clsAssessment
        Dim myAssmt As New clsAssessment
        With myAssmt
            .CommentsA = CommentsA
            .CommentsB = CommentsB
            .CommentsC = CommentsC
            .Level = Level
            .LinkDirection = LinkDirection
            .BaseLOS = BaseLOS
            .OptionLOS = OptionLOS
            .LOS2 = LOS2
            .LOSChange = LOSChange
            .Confidence = Confidence
            .LOS_post = LOS_post
            .LOSChange_post = LOSChange_post
            .Confidence_post = Confidence_post
            .Mode = Mode
            .OptionNum = OptionNum
            .AssessmentType = AssessmentType
            .Period = Period
            .ThruPut = ThruPut
            .BestScore = BestScore
            .WorstScore = WorstScore
            .BestScore_post = BestScore_post
            .WorstScore_post = WorstScore_post
            .OG = OG
            .BaseThruPut = BaseThruPut
            .RelLOS = RelLOS
            .RPF = RPF
            .REF = REF
            .MSF = MSF
            .PeriodWeighting = PeriodWeighting
        End With

        ' The key is not copied; the clone builds it from the same fields on first read, so it
        ' equals the key the source's current fields give and cannot go into the same keyed
        ' collection unchanged.
        Return myAssmt
    End Function

End Class
