Imports System.Text.RegularExpressions

Module mBases
    ''' <summary>
    ''' The digit symbols are 0-9, A-Z, "." and a-z, 63 in all, and each digit's value is its index,
    ''' so "F" is 15 and "." is 36.
    ''' </summary>
    Public Function ConvertBases(ByVal s As String, ByVal FromBase As Integer, ByVal ToBase As Integer) As String
        'Convert s from the FromBase to the ToBase
        Dim Powers() As Integer
        Dim Digits() As Integer
        Dim J As Integer, Length As Integer
        Dim Result As Object
        Dim NewDigits() As Integer
        Dim I As Integer
        Dim K As Integer
        Dim Rem2 As Integer
        Dim M As Integer
        Dim NewNumber As String
        If String.IsNullOrEmpty(s) Then
            Return ""
        End If
        ' Both bases must lie in 2 to 63; otherwise an empty string is returned.
        If FromBase < 2 Or FromBase > Len("0123456789" & "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & "." & "abcdefghijklmnopqrstuvwxyz") Or (ToBase < 2 Or ToBase > Len("0123456789" & "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & "." & "abcdefghijklmnopqrstuvwxyz")) Then
            Return ""
        End If
        'ensure has only valid characters
        If Not Regex.IsMatch(s, "^[" & ("0123456789" & "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & "." & "abcdefghijklmnopqrstuvwxyz").Substring(0, FromBase) & "]*$") Then
            Return ""
        End If

        'Change each digit of the input to its numeric value
        Length = s.Length
        ReDim Digits(Length)
        ' Digits are stored least significant first, and the extra top slot stays 0.
        For I = s.Length - 1 To 0 Step -1
            Digits(s.Length - (I + 1)) = ("0123456789" & "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & "." & "abcdefghijklmnopqrstuvwxyz").IndexOf(s.Chars(I))
        Next I

        ' This is an upper estimate of the output length; "FF" from base 16 to base 10 gives 2 *
        ' (1.6 + 1) = 5.2 slots.
        Result = Length * (FromBase / ToBase + 1)
        ReDim Powers(CInt(Result + 10))
        ReDim NewDigits(CInt(Result + 10))
        Powers(0) = 1
        J = 0
        For K = 0 To Length
            'the following loop works similarly to pencil and paper:
            'adding and carrying
            For Rem2 = 0 To Result
                NewDigits(Rem2) += (Powers(Rem2) * Digits(K))
                J = Rem2
                Do While NewDigits(J) >= ToBase
                    NewDigits(J + 1) += NewDigits(J) \ ToBase
                    NewDigits(J) = NewDigits(J) Mod ToBase
                    J += 1
                Loop
            Next
            For M = 0 To Result
                Powers(M) *= FromBase
            Next
            J = 0
            ' Powers holds FromBase^K as ToBase digits, least significant first, and is carried
            ' after each multiply.
            Do While Powers(J) >= ToBase
                Powers(J + 1) += Powers(J) \ ToBase
                Powers(J) = Powers(J) Mod ToBase
                J += 1
            Loop
        Next K
        NewNumber = String.Empty
        J = CInt(Result)
        ' Leading zeros are skipped, and an all-zero input stops at J = 0 and yields "0".
        Do While NewDigits(J) = 0
            J -= 1
            If J = -1 Then J = 0 : Exit Do
        Loop

        Do While (J >= 0)
            NewNumber = NewNumber & ("0123456789" & "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & "." & "abcdefghijklmnopqrstuvwxyz").Chars(NewDigits(J))
            J -= 1
        Loop

        If String.IsNullOrEmpty(NewNumber) Then NewNumber = "0" Else NewNumber = NewNumber

        Return NewNumber
    End Function
End Module
