Imports System.Numerics
Imports System.Text

''' <summary>
''' Turns codes into 0/1 columns and 0/1 rows back into codes. One bit order throughout: the first
''' column of a group carries weight 1, so each code decodes and re-encodes to itself.
''' </summary>
Public Class clsConvert
    ''' <summary>The octal code of the last row named, groups of three columns.</summary>
    Public Gilmour As String
    ''' <summary>The hexadecimal code of the last row named, groups of four columns.</summary>
    Public Roelfs As String
    ''' <summary>The decimal code of the last row named: the sum of 2^(j-1) over the columns j holding 1.</summary>
    Public Habgood As String
    ''' <summary>The base getDecimal writes its value in.</summary>
    Public Base As Integer = 2

    Private Const cDigits As String = "0123456789ABCDEF"

    ''' <summary>
    ''' Each octal digit becomes three 0/1 characters, weights 1, 2, 4: "6" gives "011".
    ''' </summary>
    Public Function getOctal(ByVal sCode As String) As String
        Return getBits(sCode, 8, 3)
    End Function

    ''' <summary>
    ''' Each hexadecimal digit becomes four 0/1 characters, weights 1, 2, 4, 8: "A" gives "0101".
    ''' </summary>
    Public Function getHexaDecimal(ByVal sCode As String) As String
        Return getBits(sCode, 16, 4)
    End Function

    ''' <summary>
    ''' The value in base Base, iLength digits, lowest weight first: 13 in 4 binary digits gives
    ''' "1011".
    ''' </summary>
    Public Function getDecimal(ByVal sValue As String, ByVal iLength As Integer) As String
        Return getDigits(CLng(Val(sValue)), Base, iLength)
    End Function

    ''' <summary>
    ''' Names row iRow of the 0/1 array, whose columns 1 to the last hold the bits, in the three
    ''' nomenclatures. A short last group counts the columns it has.
    ''' </summary>
    Public Sub fNomenclatureForBinnaryData(ByVal arr As String(,), ByVal iRow As Integer)
        Dim sbGilmour As New StringBuilder
        Dim sbRoelfs As New StringBuilder
        Dim biHabgood As BigInteger = BigInteger.Zero
        Dim iOctal As Integer, iHex As Integer
        Dim iLast As Integer = arr.GetLength(1) - 1
        For j As Integer = 1 To iLast
            Dim iBit As Integer = j - 1
            If arr(iRow, j) = "1" Then
                iOctal += 1 << (iBit Mod 3)
                iHex += 1 << (iBit Mod 4)
                biHabgood += BigInteger.Pow(2, iBit)
            End If
            If iBit Mod 3 = 2 OrElse j = iLast Then
                sbGilmour.Append(cDigits.Chars(iOctal))
                iOctal = 0
            End If
            If iBit Mod 4 = 3 OrElse j = iLast Then
                sbRoelfs.Append(cDigits.Chars(iHex))
                iHex = 0
            End If
        Next
        Gilmour = sbGilmour.ToString
        Roelfs = sbRoelfs.ToString
        Habgood = biHabgood.ToString
    End Sub

    Private Function getBits(ByVal sCode As String, ByVal iCodeBase As Integer, ByVal iBits As Integer) As String
        Dim sBits As New StringBuilder
        For Each cDigit As Char In sCode.Trim
            sBits.Append(getDigits(Convert.ToInt32(cDigit.ToString, iCodeBase), 2, iBits))
        Next
        Return sBits.ToString
    End Function

    Private Function getDigits(ByVal lValue As Long, ByVal iBase As Integer, ByVal iLength As Integer) As String
        Dim sDigits As New StringBuilder
        For i As Integer = 1 To iLength
            sDigits.Append(cDigits.Chars(CInt(lValue Mod iBase)))
            lValue \= iBase
        Next
        Return sDigits.ToString
    End Function
End Class
