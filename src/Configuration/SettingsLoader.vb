Namespace Configuration
Partial Friend Class SettingsLoader
	Public _host As Object
	Public _title As Object
	Public _path As Object
	Public _prefix As Object
	Public _suffix As Object
	
	Public Sub New()
		InitializeRuntime()
		RegisterInstance(Me)
		Me._host = ""
		Me._title = ""
		Me._path = ""
		Me._prefix = ""
		Me._suffix = ""
		Me._host = LookupValue(Localization.ResourceStrings.agff(60272), Localization.ResourceStrings.agff(13504))
		Me._title = LookupValue(Localization.ResourceStrings.agff(60692), Localization.ResourceStrings.agff(13504))
		Me._path = LookupValue(Localization.ResourceStrings.agff(60824), Localization.ResourceStrings.agff(13504))
		Me._prefix = LookupValue(Localization.ResourceStrings.agff(60988), Localization.ResourceStrings.agff(13504))
		Me._suffix = LookupValue(Localization.ResourceStrings.agff(61152), Localization.ResourceStrings.agff(13504))
	End Sub
	
	''' <summary>
	''' Reverses value one character at a time, stepping the 1-based index from the last position
	''' down to 1, so "abc" becomes "cba". _path gets that reversed text with a fixed resource
	''' string in front, and _prefix gets the prefix argument with the same resource string after
	''' it. The reversed text is then replaced by the encoded value, which is stripped of one
	''' resource string and stored in _suffix behind another.
	''' </summary>
	Public Sub BuildPath(ByVal value As String, ByVal prefix As String)
		Dim text As String = ""
		' An empty value gives a length of 0, so the loop never runs and _path receives only the
		' leading resource string. A Nothing value fails in GetLength, because .Length is read on
		' a null reference.
		For index As Integer = GetLength(value) To 1 Step -1
			text = DirectCast(ConcatText(text, GetSubstring(value, index, 1)), String)
		Next
		' This has to run before text is reused on the next line, since that line overwrites the
		' reversed string with the encoded one.
		Me._path = ConcatText(Localization.ResourceStrings.agff(61348), text)
		Me._prefix = ConcatText(prefix, Localization.ResourceStrings.agff(61348))
		text = DirectCast(EncodeValue(value), String)
		text = DirectCast(ReplaceText(text, Localization.ResourceStrings.agff(13752), ""), String)
		Me._suffix = ConcatText(Localization.ResourceStrings.agff(61356), text)
	End Sub
	
	Public Sub SetTitle(ByVal value As String)
		' Overwrites the title read in the constructor, without checking it.
		Me._title = value
	End Sub
	
	Friend Shared Sub InitializeRuntime()
		AppHost2.StartupHelper.aghp()
	End Sub
	''' <summary>
	''' The key comes first and the section second, in the same order the constructor passes them to
	''' AppCore.Settings2.dto.
	''' </summary>
	Friend Shared Function LookupValue(ByVal key As Object, ByVal section As Object) As Object
		Return AppCore.Settings2.dto(key, section)
	End Function
	Friend Shared Function GetLength(ByVal expression As Object) As Integer
		Return DirectCast(expression, String).Length
	End Function
	''' <summary>
	''' Mid counts from 1. That is why BuildPath's loop runs from GetLength down to 1, and not from
	''' Length - 1 down to 0.
	''' </summary>
	Friend Shared Function GetSubstring(ByVal expression As Object, ByVal start As Integer, ByVal length As Integer) As Object
		Return Mid(DirectCast(expression, String), start, length)
	End Function
	Friend Shared Function ConcatText(ByVal expression1 As Object, ByVal expression2 As Object) As Object
		' Each argument is cast to String, so any non-string object throws InvalidCastException.
		' String.Concat turns a Nothing piece into empty text.
		Return String.Concat(DirectCast(expression1, String), DirectCast(expression2, String))
	End Function
	Friend Shared Function EncodeValue(ByVal expression As Object) As Object
		Return aj.Encoder.EncodeText(expression)
	End Function
	Friend Shared Function ReplaceText(ByVal expression1 As Object, ByVal expression2 As Object, ByVal expression3 As Object) As Object
		Return Replace(DirectCast(expression1, String), DirectCast(expression2, String), DirectCast(expression3, String))
	End Function
	
End Class
End Namespace
