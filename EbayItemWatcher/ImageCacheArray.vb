' A list of downloaded images that can be read by position or looked up by their exact source URL.
Option Explicit On 

Imports System

Public Class ImageCacheArray
	Inherits ArrayList

	Public Function Add(ByVal Item As ImageCacheItem) As Integer
		Return MyBase.Add(Item)
	End Function 'Add


	Default Public Overloads Property Item(ByVal Index As Integer) As ImageCacheItem
		Get
			Return CType(MyBase.Item(Index), ImageCacheItem)
		End Get
		Set(ByVal Value As ImageCacheItem)
			MyBase.Item(Index) = Value
		End Set
	End Property

	Default Public Overloads Property Item(ByVal URL As String) As ImageCacheItem
		Get
			For Each i As ImageCacheItem In Me
				' The match is case-sensitive and the first hit wins. If nothing matches, the
				' getter returns Nothing.
				If i.URL.Equals(URL) Then
					Return i
				End If
			Next
			Return Nothing
		End Get
		Set(ByVal Value As ImageCacheItem)
			' If the URL is absent, IndexOf gives -1 and the assignment throws
			' ArgumentOutOfRangeException.
			MyBase.Item(IndexOf(Item(URL))) = Value
		End Set
	End Property
End Class
