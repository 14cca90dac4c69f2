Imports System.Collections.ObjectModel
''' <summary>
''' A collection looked up by clsLink.Key. Adding a second link with the same key throws
''' ArgumentException.
''' </summary>
Public Class clsLinkCollection
    Inherits KeyedCollection(Of String, clsLink)

    ' This parameterless constructor creates
    ' a KeyedCollection where the key is extracted
    ' from the item by using the GetKeyForItem 
    ' method.
    Public Sub New()
    End Sub     ' New

    ' This is the only method that absolutely must be 
    ' overridden, because without it the KeyedCollection 
    ' cannot extract the keys from the items. 
    Protected Overrides Function GetKeyForItem(ByVal item As clsLink) _
       As String

        Return item.Key

    End Function     ' GetKeyForItem    
End Class
