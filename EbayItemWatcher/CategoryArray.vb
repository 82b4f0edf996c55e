' A typed list of CategoryItem objects, read or replaced either by position or by a lookup on each
' item's Value.
Option Explicit On 

Imports System.Collections

Public Class CategoryArray
	Inherits ArrayList

	Default Public Overloads Property Item(ByVal Index As Integer) As CategoryItem
		Get
			Return CType(MyBase.Item(Index), CategoryItem)
		End Get
		Set(ByVal Value As CategoryItem)
			MyBase.Item(Index) = Value
		End Set
	End Property
	Default Public Overloads Property Item(ByVal Field As String) As CategoryItem
		Get
			For Each Category As CategoryItem In Me
				' The match ignores case and the first hit wins, so items with duplicate values
				' are unreachable by name.
				If String.Compare(Field, Category.Value, True) = 0 Then
					Return Category
				End If
			Next
			Return Nothing
		End Get
		Set(ByVal Value As CategoryItem)
			' With no match, IndexOf(Nothing) gives -1 and the assignment throws.
			MyBase.Item(IndexOf(Item(Field))) = Value
		End Set
	End Property

	Overloads Function Add(ByVal newCategoryItem As CategoryItem) As Integer
		Return MyBase.Add(newCategoryItem)
	End Function


End Class
