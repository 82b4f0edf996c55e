' Holds a category as a value and text pair, which XmlSerializer writes as the VALUE and TEXT
' attributes.
Option Explicit On 

Imports System.Xml.Serialization

Public Class CategoryItem
	Private _Value As String
	Private _Text As String

	<XmlAttributeAttribute(AttributeName:="VALUE")> _
	Public Property Value() As String
		Get
			Return _Value
		End Get
		Set(ByVal Value As String)
			_Value = Value
		End Set
	End Property


	<XmlAttributeAttribute(AttributeName:="TEXT")> _
	Public Property Text() As String
		Get
			Return _Text
		End Get
		Set(ByVal Value As String)
			_Text = Value
		End Set
	End Property

End Class
