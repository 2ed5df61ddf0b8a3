' Turns fonts and images into strings or bytes and back. Fonts are binary-serialized and
' Base64-encoded. On the way back, a binder resolves only Font, FontStyle and GraphicsUnit and
' throws on any other type. Images are saved as PNG and then encoded, while decoding an image
' string is handed to SpineLabel. Every method except GetImageFromString catches its own
' exceptions and returns a fallback instead of throwing: a default font, an empty string or
' Nothing.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Public Class StringConverter

    Private Class FontBinder
        Inherits SerializationBinder
        ''' <summary>
        ''' The assembly name is ignored and only the full type name is matched. A throw here ends
        ''' deserialization, and GetFontFromString's Catch turns it into the default font.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(Font).FullName Then Return GetType(Font)
            If typeName = GetType(FontStyle).FullName Then Return GetType(FontStyle)
            If typeName = GetType(GraphicsUnit).FullName Then Return GetType(GraphicsUnit)
            Throw New SerializationException("Unexpected type " & typeName)
        End Function
    End Class

    Public Shared Function GetFontFromString(ByVal strFont As String) As Font
        Try
            ' In VB, Nothing compares equal to "", so both a missing string and an empty one give
            ' the default 9.75-point regular font.
            If strFont <> "" Then
                Dim deserializer As New BinaryFormatter
                deserializer.Binder = New FontBinder
                Dim stream As New MemoryStream(Convert.FromBase64String(strFont))
                ' Text that is not valid Base64, or that holds some other type, fails here or in
                ' FromBase64String and falls to the Catch, which returns the same default font.
                Dim _font As Font = CType(deserializer.Deserialize(stream), Font)
                stream.Close()
                Return _font
            Else
                Return New Font("Tahoma", 9.75, FontStyle.Regular)
            End If
        Catch ex As Exception
            Return New Font("Tahoma", 9.75, FontStyle.Regular)
        End Try
    End Function
    Public Shared Function GetStringFromFont(ByVal font As Font) As String
        Try
            If font IsNot Nothing Then
                Dim serializer As New BinaryFormatter
                Dim stream As New MemoryStream
                ' The output of this method is the input GetFontFromString expects, and a Nothing
                ' font gives "".
                serializer.Serialize(stream, font)
                Dim output As String = Convert.ToBase64String(stream.ToArray, Base64FormattingOptions.None)
                stream.Close()
                Return output
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Public Shared Function GetImageFromString(ByVal strImage As String) As Image
        Return SpineLabel.getImageFromString(strImage)
    End Function
    Public Shared Function GetStringFromImage(ByVal img As Image) As String
        Try
            If img Is Nothing = False Then
                Dim stream As New MemoryStream
                ' The image is always re-encoded as PNG, whatever format it came from, so the
                ' string is not the bytes of any source file.
                img.Save(stream, ImageFormat.Png)
                Dim output As String = Convert.ToBase64String(stream.ToArray, Base64FormattingOptions.None)
                stream.Close()
                Return output
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Public Shared Function getByteFromImage(ByVal img As Image) As Byte()
        Try
            If img IsNot Nothing Then
                Dim stream As New MemoryStream
                img.Save(stream, ImageFormat.Png)
                Dim buffer As Byte() = stream.ToArray
                stream.Close()
                Return buffer
            End If
            ' Nothing is returned both for a missing image and for a failed save, so a caller
            ' cannot tell the two apart.
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
