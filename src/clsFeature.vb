' Holds the drawing and display settings of one diagram feature: box position and size, line type,
' arrow positions, text style, an optional image with zoom, rotation and transparency, a shape
' index and the periods in which it is hidden. Clone makes an independent copy for duplicates.
' MaxWidth and MaxHeight give the extent that covers both the box and the zoomed image.
Option Strict On
Imports System.Drawing.Drawing2D

Public Class clsFeature

    Public ID As String
    ''' <summary>
    ''' Key identifies the feature in its keyed collection and must be unique there, while ID is the
    ''' text edited in the panel's ID box and may repeat.
    ''' </summary>
    Public Key As String

    Public Location As Point
    Public Size As Size

    Public lineType As Integer

    ''' <summary>
    ''' Arrow positions, each matched in the panel to a checkbox numbered 1 to 9 except 5.
    ''' </summary>
    Public arrowLocs As List(Of Integer)
    Public arrowLength As Integer

    Public centreText As Boolean
    Public fontBold As Boolean
    Public underlineText As Boolean
    Public wrapText As Boolean
    Public fontSize As Integer
    Public IDVertical As Boolean

    Public graphicfile As String           'file name (including path if outside current directory)
    Public graphic As Image                'graphic (if any)
    Public graphicZoom As Integer
    Public graphicRotation As Integer
    Public graphicSyncZoom As Boolean
    Public graphicTransparency As Integer
    Public graphicBgdColor As Color

    Public shape As Integer

    ''' <summary>
    ''' Indexes of the checked items in the panel's period list, one entry per checked item.
    ''' </summary>
    Public periodhide As List(Of Integer)

    ''' <summary>
    ''' A new feature holds what the feature panel shows for it: a 50 x 50 box, 20 pixel arrows,
    ''' font size 8 and a blank 1 x 1 graphic at 100 % until a bitmap is chosen.
    ''' </summary>
    Public Sub New()
        Size = New Size(50, 50)
        arrowLocs = New List(Of Integer)
        arrowLength = 20
        fontSize = 8
        graphic = New Bitmap(1, 1)
        graphicZoom = 100
        periodhide = New List(Of Integer)
    End Sub

    ''' <summary>
    ''' Every setting goes into a fresh feature with its own lists and its own copy of the image, so
    ''' later edits to one leave the other alone; the caller assigns the new Key.
    ''' </summary>
    Public Function Clone() As clsFeature
        Dim f As New clsFeature
        f.ID = ID
        f.Location = Location
        f.Size = Size
        f.lineType = lineType
        For Each i In arrowLocs
            f.arrowLocs.Add(i)
        Next
        f.arrowLength = arrowLength
        f.fontBold = fontBold
        f.centreText = centreText
        f.underlineText = underlineText
        f.wrapText = wrapText
        f.IDVertical = IDVertical
        f.fontSize = fontSize
        'Key deliberately not copied
        f.graphicfile = graphicfile
        f.graphic = CType(graphic.Clone, Image)
        f.graphicZoom = graphicZoom
        f.graphicRotation = graphicRotation
        f.graphicSyncZoom = graphicSyncZoom
        f.graphicTransparency = graphicTransparency
        f.graphicBgdColor = graphicBgdColor
        f.shape = shape
        For Each p In periodhide
            f.periodhide.Add(p)
        Next
        Return f
    End Function

    Public ReadOnly Property MaxWidth() As Integer
        Get
            ' Zoom is a percentage: an image 200 wide at zoom 150 gives 300, which beats a box 50
            ' wide, while the default 1 x 1 image leaves the box width.
            Dim x As Integer = CInt(graphic.Width * graphicZoom / 100)
            If x > Size.Width Then
                Return x
            Else
                Return Size.Width
            End If
        End Get
    End Property

    Public ReadOnly Property MaxHeight() As Integer
        Get
            ' Same rule for height: an image 40 high at zoom 50 gives 20, so a box 50 high returns
            ' 50.
            Dim y As Integer = CInt(graphic.Height * graphicZoom / 100)
            If y > Size.Height Then
                Return y
            Else
                Return Size.Height
            End If
        End Get
    End Property

End Class
