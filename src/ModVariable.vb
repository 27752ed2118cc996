' Holds the program name and a shared code string, plus helpers for text conversion and Thai-style
' dates. Encode turns a string into Base64 of its UTF-16 bytes and Decode reverses it. The two
' date helpers add 543 to a leading four-digit year and return an empty string on empty or
' unparseable input.
Imports System.Text

Module ModVariable

    Public vProgram As String = "MyPCU2020-Update"
    Public vTmpHcode As String = ""

    Public Function Encode(ByVal strString As String) As String

        '------------------- Program Encode/Decode -------------------
        Dim toEncodeAsBytes() As Byte
        Dim encodestr As New System.Text.UnicodeEncoding

        ' UnicodeEncoding gives little-endian UTF-16, so "A" becomes bytes 41 00 and the Base64
        ' text "QQA=".
        toEncodeAsBytes = encodestr.GetBytes(strString)
        Return Convert.ToBase64String(toEncodeAsBytes)
        '----------------------------------------------------------------

    End Function
    Public Function Decode(ByVal strString As String) As String
        '------------------- Program Decode/Encode -------------------
        Dim toDecodeAsBytes() As Byte
        Dim decodeAsString As String
        Dim decodestr As New System.Text.UnicodeEncoding

        toDecodeAsBytes = System.Convert.FromBase64String(strString)
        decodeAsString = decodestr.GetString(toDecodeAsBytes)
        Return decodeAsString
        '-------------------------------------------------------------------
    End Function

    Public Function ThaiTime_D_UPDATE(ByVal strString As String) As String
        Dim Dateformat As String = ""
        If strString = "" Then
            Dateformat = ""
        Else
            Try
                ' For "20240115083000" the year becomes 2567, giving "25670115083000" and the
                ' result "08:30:00"; input shorter than 14 characters makes Substring throw, which
                ' returns "".
                Dateformat = Date.ParseExact((strString.Substring(0, 4) + 543) & strString.Substring(4, 10), "yyyyMMddHHmmss", System.Globalization.CultureInfo.CurrentCulture).ToString("HH:mm:ss")
            Catch ex As Exception
                Dateformat = ""
            End Try
        End If
        Return Dateformat
    End Function
    Public Function Thaidate(ByVal strString As String) As String
        Dim Dateformat As String = ""
        If strString = "" Then
            Dateformat = ""
        Else
            Try
                ' For "20240115" the text parsed is "25670115", giving "15 Jan 2567" in a
                ' Gregorian English culture.
                Dateformat = Date.ParseExact((strString.Substring(0, 4) + 543) & strString.Substring(4, 4), "yyyyMMdd", System.Globalization.CultureInfo.CurrentCulture).ToString("d MMM yyyy")
            Catch ex As Exception
                Dateformat = ""
            End Try
        End If
        Return Dateformat
    End Function

End Module
