''' <summary>
''' Helpers for converting degrees to radians, truncating or half-up rounding a Double at a given
''' decimal position, and converting between hex strings and integers.
''' </summary>
Module Calc
    'Converts the given value from degrees to radians
    Public Function ToRadian(ByVal Degrees As Double) As Double
        'Radians = Degrees * PI / 180
        Return Math.PI / 180 * Degrees
    End Function

    'Truncate the arbitrary position.
    Public Function ToRoundDown(ByVal dValue As Double, ByVal iDigits As Integer) As Double

        ' iDigits 2 gives 100, so the wanted digit moves to the units place.
        Dim dCoef As Double = System.Math.Pow(10, iDigits)

        ' Floor for positives and Ceiling otherwise both cut toward zero: 1.239 and 2 digits gives
        ' 1.23, and -1.239 gives -1.23.
        If dValue > 0 Then
            Return System.Math.Floor(dValue * dCoef) / dCoef
        Else
            Return System.Math.Ceiling(dValue * dCoef) / dCoef
        End If
    End Function

    'The specified position is rounded.
    Public Function ToHalfAdjust(ByVal dValue As Double, ByVal iDigits As Integer) As Double

        Dim dCoef As Double = System.Math.Pow(10, iDigits)

        ' Halves round away from zero: 1.25 with 1 digit gives 12.5+0.5, floored to 13, so 1.3,
        ' and -1.25 gives -1.3.
        If dValue > 0 Then
            Return System.Math.Floor(dValue * dCoef + 0.5) / dCoef
        Else
            Return System.Math.Ceiling(dValue * dCoef - 0.5) / dCoef
        End If
    End Function

    '解析する文字列をBase-16表現からDecimalに変換します
    Public Function Hex2Dec(ByVal hexValue As String) As Integer
        Return Convert.ToInt32(hexValue, 16)
    End Function

    'Decimalをhexに
    Public Function Dec2Hex(ByVal dValue As Integer) As String
        ' Keeps the last four lowercase hex digits: 255 gives "00ff", while 65536 ("10000")
        ' becomes "0000".
        Return Right("0000" & Convert.ToString(dValue, 16), 4)
    End Function

End Module
