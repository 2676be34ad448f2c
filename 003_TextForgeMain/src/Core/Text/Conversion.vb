' Provides string-to-string conversions: URL and HTML encoding through System.Web.HttpUtility, a
' decimal byte listing, ROT13, Base64, binary and hex forms of character codes, and an MD5 hash.
' BinaryDecode and HexDecode read the space-separated and line-wrapped output of BinaryEncode and
' HexEncode. Base64 decoding reports bad input through Main.Common.Gui.Status and hands the input
' back unchanged. The functions share no state between calls.
Imports System.Web.HttpUtility

Namespace Core.Text

    Class Conversion

#Region "Text Encoding & Decoding"

        Friend Shared Function UrlEncode(ByVal text As String) As String
            Return System.Web.HttpUtility.UrlEncode(text)
        End Function

        Friend Shared Function UrlDencode(ByVal text As String) As String
            Return UrlDecode(text)
        End Function

        Friend Shared Function HtmlEncode(ByVal text As String) As String
            Return System.Web.HttpUtility.HtmlEncode(text)
        End Function

        Friend Shared Function HtmlDencode(ByVal text As String) As String
            Return HtmlDecode(text)
        End Function

        Friend Shared Function UrlPathEncode(ByVal text As String) As String
            Return System.Web.HttpUtility.UrlPathEncode(text)
        End Function

        ''' <summary>
        ''' Lists the byte values in decimal as "{72, 105}" for "Hi" in ASCII. Empty text returns an
        ''' empty string with no braces, because the result is then too short to trim.
        ''' </summary>
        Friend Shared Function GetBytes(ByVal text As String, ByVal encoding As System.Text.Encoding) As String

            Dim bytes() As Byte = encoding.GetBytes(text)
            Dim result As String = ""
            For Each b As Byte In bytes
                result &= b.ToString & ", "
            Next

            If result.Length > 2 Then
                result = "{" & result.Substring(0, result.Length - 2) & "}"
            End If

            Return result

        End Function

        ''' <summary>
        ''' Letters move 13 places within their own half of the alphabet, so applying it twice gives
        ''' the original text. For "Nz", N (78) becomes 65, A, and z (122) becomes 109, m, giving
        ''' "Am".
        ''' </summary>
        Friend Shared Function Rot13(ByVal text As String) As String
            ' RULES: Rot13 encipher and decipher

            Dim chrString As String = "" ' the character being enciphered as a string
            Dim chrCode As Integer '  the character being enciphered as a number
            Dim ciphertext As String = "" ' the encyphered string

            For C As Integer = 0 To text.Length - 1 ' Go through each character in inStr
                chrString = text.Substring(C, 1) ' read each letter
                chrCode = Asc(chrString) ' turn each letter into a number
                If chrCode >= 97 And chrCode <= 109 Then ' a-m
                    chrCode += 13 'end beginning letters take 13
                ElseIf chrCode >= 110 And chrCode <= 122 Then ' n-z
                    chrCode -= 13 'end latter letters take 13
                ElseIf chrCode >= 65 And chrCode <= 77 Then ' A-M
                    chrCode += 13 'capitals the same
                ElseIf chrCode >= 78 And chrCode <= 90 Then ' N-Z
                    chrCode -= 13
                End If
                ciphertext = ciphertext + Chr(chrCode) 'Add character back into the string.
            Next
            Return ciphertext 'return ciphered string

        End Function

        Friend Shared Function Base64Encode(ByVal text As String) As String

            ' With Encoding.ASCII, characters outside ASCII become '?' before encoding.
            ' InsertLineBreaks wraps the output every 76 characters.
            Return Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(text), Base64FormattingOptions.InsertLineBreaks)

        End Function

        Friend Shared Function Base64Decode(ByVal text As String) As String

            Try
                ' FromBase64String ignores whitespace, so it accepts the wrapped output of
                ' Base64Encode. Malformed input throws, which shows the status message and returns
                ' the input unchanged.
                Return System.Text.Encoding.ASCII.GetString(System.Convert.FromBase64String(text))
            Catch ex As Exception
                Main.Common.Gui.Status("Cannot decode from Base64 as the data isn't valid a Base64 encoding.")
            End Try

            Return text

        End Function

        ''' <summary>
        ''' Writes each character code as an 8-digit binary byte and a space. A positive
        ''' wordWrapLimit adds CRLF after every wordWrapLimit bytes; zero or less gives one line.
        ''' With limit 2, "Hi!" gives "01001000 01101001 " CRLF "00100001".
        ''' </summary>
        Friend Shared Function BinaryEncode(ByVal text As String, ByVal wordWrapLimit As Integer) As String

            Dim result As String = ""

            Dim bytes(text.Length - 1) As Byte
            Dim i As Integer
            Dim s_result As String
            Dim w As Integer
            For Each c As Char In text
                bytes(i) = Asc(c)
                i += 1
            Next
            For Each b As Byte In bytes

                s_result = Convert.ToString(b, 2)
                ' Convert.ToString drops leading zeros, so 33 gives "100001" and PadLeft restores
                ' "00100001".
                result &= s_result.PadLeft(8, "0"c) & " "

                If wordWrapLimit > 0 Then
                    w += 1
                    If w = wordWrapLimit Then
                        result &= vbCrLf
                        w = 0
                    End If
                End If
            Next

            If result.Length > 0 Then
                ' Removes the trailing space after the last byte, and the CRLF after it when the
                ' byte count is a multiple of wordWrapLimit.
                result = result.TrimEnd(" "c, ControlChars.Cr, ControlChars.Lf)
            End If

            Return result

        End Function

        Friend Shared Function BinaryDecode(ByVal text As String) As String

            ' TEST PHRASE:
            ' 01000101 01111000 01100001 01101101 01110000 01101100 01100101 00100000 01100010 01100011 01100010
            Dim result As String = ""
            ' Splits on spaces only, so a piece that follows a wrapped line starts with the CRLF
            ' that BinaryEncode inserted.
            Dim bytes() As String = text.Split(" "c)
            Dim number As Integer

            For Each b As String In bytes
                ' Each piece goes through RemoveNonNumerics and is skipped when that leaves
                ' Nothing or an empty string. Otherwise it is parsed as base 2 and added as Chr of
                ' the value.
                b = VellaZa.Suite.Core.String.RemoveNonNumerics(b)
                If b Is Nothing OrElse b.Length = 0 Then Continue For
                number = Convert.ToInt32(b, 2)

                result &= Chr(number)
            Next

            Return result

        End Function

        ''' <summary>
        ''' Works like BinaryEncode but uses lowercase base 16 without padding, so "Hi" gives "48
        ''' 69" and a tab (9) gives the single digit "9".
        ''' </summary>
        Friend Shared Function HexEncode(ByVal text As String, ByVal wordWrapLimit As Integer) As String

            Dim result As String = ""

            Dim bytes(text.Length - 1) As Byte
            Dim i As Integer
            Dim s_result As String
            Dim w As Integer
            For Each c As Char In text
                bytes(i) = Asc(c)
                i += 1
            Next
            For Each b As Byte In bytes

                s_result = Convert.ToString(b, 16)
                result &= s_result & " "

                If wordWrapLimit > 0 Then
                    w += 1
                    If w = wordWrapLimit Then
                        result &= vbCrLf
                        w = 0
                    End If
                End If

            Next

            If result.Length > 0 Then
                result = result.TrimEnd(" "c, ControlChars.Cr, ControlChars.Lf)
            End If

            Return result

        End Function

        Friend Shared Function HexDecode(ByVal text As String) As String

            ' Undoes HexEncode: hex bytes split by spaces and line breaks, "48 69" giving "Hi".
            Dim result As String = ""

            For Each b As String In text.Split(New Char() {" "c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                ' Base 16 parsing accepts one-digit pieces, which matches HexEncode's unpadded
                ' output. A piece that is not hex throws.
                result &= Chr(Convert.ToInt32(b, 16))
            Next

            Return result

        End Function

#End Region

        Friend Shared Function MD5(ByVal text As String) As String
            Return VellaZa.Suite.Core.Cryptography.Hashing.MD5HashString(text)
        End Function

    End Class

End Namespace
