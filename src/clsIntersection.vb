''' <summary>
''' Plain data for one intersection: key, displayed ID, linked signal ID, position, diameter, ID
''' label offsets and orientation, and text style, with no behaviour.
''' </summary>
Public Class clsIntersection

    Public ID As String
    Public Key As String
    Public SignalID As String

    Public IDDisplayOffsetY As Integer
    Public IDDisplayOffsetX As Integer
    Public IDVertical As Boolean

    Public singleX As Single
    Public singleY As Single

    Public Location As Point
    Public Diameter As Integer
    Public Dummy As Boolean
    Public fontBold As Boolean
    Public underlineText As Boolean
    Public fontSize As Integer

End Class
