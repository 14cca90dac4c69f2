''' <summary>
''' Declares the LineMarkingType enum, where None is 0 and WithoutLineMarking is 1 by default
''' numbering.
''' </summary>
Public Module basConstants

    Public Enum LineMarkingType
        None
        WithoutLineMarking
    End Enum

End Module
