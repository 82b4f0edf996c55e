' Holds a title, a field name, an XPath, and start and end text. XmlSerializer maps them to the
' TITLE and FIELD attributes and to the START_TEXT, END_TEXT and XPATH elements.
Option Explicit On 

Imports System
Imports System.Xml.Serialization

Public Class TextQualifier
	''' <summary>
	''' Every string except Field starts empty, so an unset Field reads as Nothing.
	''' </summary>
	Private _Title As String = ""
	Private _Field As String
	Private _XPath As String = ""
	Private _StartText As String = ""
	Private _EndText As String = ""

	<XmlAttributeAttribute(AttributeName:="TITLE")> _
	Public Property Title() As String
		Get
			Return _Title
		End Get
		Set(ByVal Value As String)
			_Title = Value
		End Set
	End Property


	<XmlAttributeAttribute(AttributeName:="FIELD")> _
	Public Property Field() As String
		Get
			Return _Field
		End Get
		Set(ByVal Value As String)
			_Field = Value
		End Set
	End Property

	<XmlElementAttribute(ElementName:="START_TEXT")> _
	Public Property StartText() As String
		Get
			Return _StartText
		End Get
		Set(ByVal Value As String)
			' Each assignment, including one made while deserializing, stores the value after
			' StripWhiteSpace rather than the raw text.
			_StartText = StripWhiteSpace(Value, False)
		End Set
	End Property

	<XmlElementAttribute(ElementName:="END_TEXT")> _
	Public Property EndText() As String
		Get
			Return _EndText
		End Get
		Set(ByVal Value As String)
			_EndText = StripWhiteSpace(Value, False)
		End Set
	End Property

	<XmlElementAttribute(ElementName:="XPATH")> _
	Public Property XPath() As String
		Get
			Return _XPath
		End Get
		Set(ByVal Value As String)
			' XPath is stored exactly as given, with no whitespace stripping.
			_XPath = Value
		End Set
	End Property

End Class
