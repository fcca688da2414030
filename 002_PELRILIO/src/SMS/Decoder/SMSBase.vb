Imports System.text.RegularExpressions
Imports System.Text

Namespace SMS.Decoder
    Public MustInherit Class SMSBase
        Private Const GSMAlphabet As String = "@£$¥èéùìòÇ" & vbLf & "Øø" & vbCr & "ÅåΔ_ΦΓΛΩΠΨΣΘΞ" & ChrW(27) & "ÆæßÉ !""#¤%&'()*+,-./0123456789:;<=>?¡ABCDEFGHIJKLMNOPQRSTUVWXYZÄÖÑÜ§¿abcdefghijklmnopqrstuvwxyzäöñüà"
        ' Pairs of the basic character after the escape code and the extension character it gives.
        Private Const GSMExtension As String = "Λ^({)}/\<[=~>]¡|e€" & vbLf & vbFormFeed

        Public Overloads Shared Function InvertHexString(ByVal HexString As String) As String
            Dim i As Integer
            Dim sb As New StringBuilder()
            ' Reverses the byte order two hex digits at a time, e.g. "0A1B2C" becomes "2C1B0A";
            ' with an odd length the first character is dropped.
            For i = HexString.Length - 2 To 0 Step -2
                sb.Append(HexString.Substring(i, 2))
            Next
            Return sb.ToString
        End Function

        Public Overloads Shared Function ByteToBinary(ByVal Dec As Byte) As String
            Dim tempStr As String = ""
            Dim i As Byte = Dec
            Do
                tempStr = i Mod 2 & tempStr
                If i = 1 Or i = 0 Then Exit Do
                i = i \ 2
            Loop
            ' Pads so every byte adds exactly eight bits, e.g. 5 becomes "00000101".
            tempStr = tempStr.PadLeft(8, "0")
            Return tempStr
        End Function

        Public Overloads Shared Function BinaryToInt(ByVal Binary As String) As Integer
            Dim i As Integer
            Dim sum As Integer
            For i = 0 To Binary.Length - 1
                sum += Val(Binary.Substring(Binary.Length - i - 1, 1)) * (2 ^ i)
            Next
            Return sum
        End Function

        Public Overloads Shared Function Decode7Bit(ByVal str7BitCode As String, ByVal charCount As Integer) As String
            Dim bits As String = InvertHexString(str7BitCode)
            Dim strBit As String = ""
            Dim i As Integer
            For i = 0 To bits.Length - 1 Step 2
                strBit = strBit & ByteToBinary(Val("&H" & bits.Substring(i, 2)))
            Next
            Dim char7 As Integer
            Dim strGSMbit As String = ""
            For i = 1 To charCount
                ' After the reversal, septet i ends i*7 bits from the right end. A charCount*7
                ' above the bit length makes Substring throw.
                char7 = BinaryToInt(strBit.Substring(strBit.Length - i * 7, 7))
                ' Each code is looked up in the GSM default alphabet, e.g. 0 is '@' and 2 is '$'.
                strGSMbit = strGSMbit & GSMAlphabet(char7)
            Next
            ' The escape code (27) and the code after it stand for a character of the extension
            ' table, e.g. 27 and 101 ('e') for the euro sign.
            For i = 0 To GSMExtension.Length - 2 Step 2
                strGSMbit = strGSMbit.Replace(ChrW(27) & GSMExtension(i), GSMExtension(i + 1))
            Next
            Return strGSMbit
        End Function

    End Class
End Namespace
