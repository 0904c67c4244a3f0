Imports System.Text
Imports VB = Microsoft.VisualBasic
Module CodeNet
	Public Function UnicodeToString(ByRef inData() As Byte, ByRef ByteLen As Int32) As String
		' Decodes the whole array as ASCII and ignores ByteLen; bytes above 127 come back as
		' question marks.
		Return (System.Text.Encoding.ASCII.GetString(inData))
	End Function
End Module
