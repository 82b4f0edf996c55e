' A typed list of TextQualifier objects, read or replaced either by position or by their Field
' name.
Option Explicit On 

Imports System
Imports System.Collections

Public Class TextQualifierArray
	Inherits ArrayList

	Default Public Overloads Property Item(ByVal Index As Integer) As TextQualifier
		Get
			Return CType(MyBase.Item(Index), TextQualifier)
		End Get
		Set(ByVal Value As TextQualifier)
			MyBase.Item(Index) = Value
		End Set
	End Property

	Default Public Overloads Property Item(ByVal Field As String) As TextQualifier
		Get
			For Each Qualifier As TextQualifier In Me
				' The match ignores case and returns the first hit, so later qualifiers that share
				' a Field are unreachable by name.
				If String.Compare(Field, Qualifier.Field, True) = 0 Then
					Return Qualifier
				End If
			Next
			Return Nothing
		End Get
		Set(ByVal Value As TextQualifier)
			' If no qualifier has this Field, IndexOf(Nothing) is -1 and the assignment throws.
			MyBase.Item(IndexOf(Item(Field))) = Value
		End Set
	End Property

	Overloads Function Add(ByVal newTextQualifier As TextQualifier) As Integer
		Return MyBase.Add(newTextQualifier)
	End Function

End Class
