Imports System.Text
Imports VB = Microsoft.VisualBasic
Module CodeNet
	Public Function UnicodeToString(ByRef inData() As Byte, ByRef ByteLen As Int32) As String
		' Decodes the first ByteLen bytes of the array, one character a byte (Latin-1).
		Return (System.Text.Encoding.GetEncoding(28591).GetString(inData, 0, ByteLen))
	End Function
End Module
