' Converts between binary digit strings and whole numbers, reading bits right to left one way, and
' building them least significant first and then reversing the other way.
Imports System.Windows.Forms
Imports System.IO.Ports
Imports System.Threading.Thread

Partial Module GlobalVars
    Function GetBinDecNum(ByVal Bin As String)

        Dim Chr As Integer
        Dim Digit As Integer
        Dim R As Long

        Chr = Len(Bin)

        R = 0

        Dim D As Integer
        ' Position D counts from the right, so "101" adds 2^0 and 2^2 to give 5; any character
        ' that Val reads as 0 adds nothing.
        For D = 1 To Len(Bin)
            Digit = Val(Mid(Bin, Chr, 1))
            Chr = Chr - 1
            If Digit <> "0" Then
                R = R + 2 ^ (D - 1)
            End If
        Next D

        Return R

    End Function

    Function GetDecBinStr(ByVal xDecimal As Double) As String
        Dim Temp As String
        Dim bit As Integer
        bit = xDecimal Mod 2
        Temp = ""

        While CLng(xDecimal) \ 2 > 0
            Temp = Temp & bit
            xDecimal = CLng(xDecimal) \ 2
            bit = xDecimal Mod 2
        End While
        If bit > 0 Then
            Temp = Temp & bit
        End If

        If Temp = "" Then
            Temp = "0"

        End If

        GetDecBinStr = StrReverse(Temp)

    End Function
End Module
