' Detects a file's text encoding. GetEncoding first looks for a byte order mark. Otherwise it
' decodes the whole file with UTF-8, ISO-8859-1 and UTF-7 in turn, each set to throw on invalid
' bytes. It returns the first encoding that reads the file cleanly, or Nothing.
Imports System.IO
Imports System.Text

Public Class FileHelper

    Public Shared Function GetEncoding(filename As String) As System.Text.Encoding
        ' Read the BOM
        Dim bom = GetEncodingByBOM(filename)
        If Not bom Is Nothing Then Return bom

        ' First try with specified encoding
        Dim result = GetEncodingByParsing(filename, Encoding.UTF8)
        If Not result Is Nothing Then Return result

        ' Second try with ANSI codepage
        result = GetEncodingByParsing(filename, Encoding.GetEncoding("iso-8859-1"))
        If Not result Is Nothing Then Return result

        result = GetEncodingByParsing(filename, Encoding.UTF7)
        If Not result Is Nothing Then Return result

        ' Return nothing
        Return Nothing
    End Function

    Private Shared Function GetEncodingByBOM(filename As String) As System.Text.Encoding
        ' Read the BOM
        Dim byteOrderMark(3) As Byte
        Using fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
            ' Files shorter than four bytes leave the rest of the array at zero, which matches
            ' none of the checks below.
            fs.Read(byteOrderMark, 0, 4)
        End Using

        ' Analyze the BOM
        If byteOrderMark(0) = &H2B AndAlso byteOrderMark(1) = &H2F AndAlso byteOrderMark(2) = &H76 Then Return Encoding.UTF7
        If byteOrderMark(0) = &HEF AndAlso byteOrderMark(1) = &HBB AndAlso byteOrderMark(2) = &HBF Then Return Encoding.UTF8
        ' Must come before the UTF-16 test because both start with FF FE: FF FE 00 00 gives
        ' UTF-32, while FF FE 41 00 gives Unicode.
        If byteOrderMark(0) = &HFF AndAlso byteOrderMark(1) = &HFE AndAlso byteOrderMark(2) = 0 AndAlso byteOrderMark(3) = 0 Then Return Encoding.UTF32
        If byteOrderMark(0) = &HFF AndAlso byteOrderMark(1) = &HFE Then Return Encoding.Unicode
        If byteOrderMark(0) = &HFE AndAlso byteOrderMark(1) = &HFF Then Return Encoding.BigEndianUnicode
        If byteOrderMark(0) = 0 AndAlso byteOrderMark(1) = 0 AndAlso byteOrderMark(2) = &HFE AndAlso byteOrderMark(3) = &HFF Then Return New UTF32Encoding(True, True)

        Return Nothing
    End Function

    Private Shared Function GetEncodingByParsing(filename As String, encoding As Encoding) As System.Text.Encoding
        ' Exception fallbacks make any byte sequence that is invalid for this encoding throw, and
        ' the Catch turns that into Nothing.
        Dim enc = System.Text.Encoding.GetEncoding(encoding.BodyName, new EncoderExceptionFallback(), new DecoderExceptionFallback())
        Try

            ' The True flag lets a byte order mark override enc, and CurrentEncoding reports the
            ' encoding actually used once every line has been read.
            Using textReader As StreamReader = New StreamReader(filename, enc, True)
                Do While Not textReader.EndOfStream
                    textReader.ReadLine()
                Loop

                Return textReader.CurrentEncoding
            End Using
        Catch ex As Exception
        End Try

        Return Nothing
    End Function

End Class
