' Turns a display label of the form "Group (NAME)" into the bare character-set name that the label
' carries in parentheses. The single Shared function holds no state and can be called in any
' order. It compares the input against a fixed list of labels. Input that matches none of them is
' passed back as given, so callers may send either a label or a name that is already bare.
Imports System

Public Class charset

    ''' <summary>
    ''' The parameter itself holds the result: a matching Case overwrites it, for example "Korean
    ''' (EUC-KR)" becomes "EUC-KR". Unmatched text, an empty string or Nothing is left untouched. A
    ''' new label needs a Case here and nothing else.
    ''' </summary>
    Shared Function getCharset(ByVal charset As String) As String

        Select Case charset

            Case "ASCII"
                charset = "ASCII"

            Case "Arabic (ISO-8859-6)"
                charset = "ISO-8859-6"

            Case "Arabic (Windows-1256)"
                charset = "Windows-1256"

            Case "Baltic (ISO-8859-4)"
                charset = "ISO-8859-4"

            Case "Baltic (Windows-1257)"
                charset = "Windows-1257"

            Case "Central European (ISO-8859-2)"
                charset = "ISO-8859-2"

            Case "Central European (WIndows-1250)"
                charset = "WIndows-1250"

            Case "Chinese Simplified (GB2312)"
                charset = "GB2312"

            Case "Chinese Simplified (GB18030)"
                charset = "GB18030"

            Case "Chinese Simplified (GBK)"
                charset = "GBK"

            Case "Chinese Simplified (HZ)"
                charset = "HZ"

            ' This label and "Chinese Traditional (ISO-2022-CN)" both give "ISO-2022-CN", so a
            ' returned name cannot always be traced back to a single label.
            Case "Chinese Simplified (ISO-2022-CN)"
                charset = "ISO-2022-CN"

            Case "Chinese Traditional (Big5)"
                charset = "Big5"

            Case "Chinese Traditional (ISO-2022-CN)"
                charset = "ISO-2022-CN"

            Case "Cyrillic (ISO-8859-5)"
                charset = "ISO-8859-5"

            Case "Cyrillic (KOI8-R)"
                charset = "KOI8-R"

            Case "Cyrillic (Windows-1521)"
                charset = "Windows-1251"

            Case "Greek (ISO-8859-7)"
                charset = "ISO-8859-7"

            Case "Greek (WIndows-1253)"
                charset = "WIndows-1253"

            Case "Hebrew (Wndows-1255)"
                charset = "Windows-1255"

            Case "Hebrew Visual (ISO-8859-8)"
                charset = "ISO-8859-8"

            Case "Japanese (EUC-JP)"
                charset = "EUC-JP"

            Case "Japanese (ISO-2022-JP)"
                charset = "ISO-2022-JP"

            Case "Japanese (Shift-JIS)"
                charset = "Shift-JIS"

            Case "Korean (EUC-KR)"
                charset = "EUC-KR"

            Case "Korean (ISO-2022-KR)"
                charset = "ISO-2022-KR"

            Case "Korean (JOHAB)"
                charset = "JOHAB"

            Case "Korean (UHC)"
                charset = "UHC"

            Case "South European (ISO-8859-3)"
                charset = "ISO-8859-3"

            Case "Thai (TIS-620)"
                charset = "TIS-620"

            Case "Thai (Windows-874)"
                charset = "Windows-874"

            Case "Turkish (ISO-8859-9)"
                charset = "ISO-8859-9"

            Case "Turkish (Windows-1254)"
                charset = "Windows-1254"

            Case "Unicode (UTF-8)"
                charset = "UTF-8"

            Case "Unicode (UTF-16)"
                charset = "UTF-16"

            Case "United States (OEM)"
                charset = "OEM"

            Case "Vietnamese (Windows-1258)"
                charset = "Windows-1258"

            Case "Western (WIndows-1252)"
                charset = "WIndows-1252"

            Case "Western European (ISO-8859-1)"
                charset = "ISO-8859-1"

            Case "Western European (ISO-8859-15)"
                charset = "ISO-8859-15"

            Case "Western European (MacRoman)"
                charset = "MacRoman"

        End Select

        ' Returns the parameter whether or not any Case matched, so unmatched input comes back
        ' unchanged and no error is raised.
        Return charset

    End Function
End Class
