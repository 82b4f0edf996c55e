' Holds an image fetched from a URL and scaled to 72 by 72 pixels, together with that URL.
Option Explicit On 

Imports System
Imports System.Drawing

Public Class ImageCacheItem
	Private _Image As Image
	Private _URL As String

	Public ReadOnly Property Image() As Image
		Get
			Return _Image
		End Get
	End Property

	Public ReadOnly Property URL() As String
		Get
			Return _URL
		End Get
	End Property

	Public Sub New(ByVal inURL As String)
		_URL = inURL
		' An empty URL, or any failure to fetch or decode the image, leaves Image as Nothing.
		If Not URL.Equals(String.Empty) Then
			Try
				Using oStream As IO.Stream = GetURLStream(New Uri(URL)), oImage As New Bitmap(oStream)
					' A new bitmap is copied out so the image stays usable after the stream and
					' the source bitmap are disposed.
					_Image = New Bitmap(oImage, 72, 72)
				End Using
			Catch ex As Exception
			End Try
		End If
	End Sub

End Class
