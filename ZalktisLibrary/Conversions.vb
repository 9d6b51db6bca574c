Public Class Conversions

    ''' <summary> Return left string. </summary>
    ''' <param name="str">str</param>
    ''' <param name="length">Length</param>
    ''' <returns>Return a left string.</returns>
    Public Shared Function Left(ByVal str As String, ByVal length As Integer) As String
        str = If(str, String.Empty)
        ' Math.Min caps the count at the text length, so "abc" with 5 returns "abc" instead of
        ' throwing.
        Return str.Substring(0, Math.Min(length, str.Length))
    End Function

    ''' <summary> Return right string. </summary>
    ''' <param name="str">str</param>
    ''' <param name="length">Length</param>
    ''' <returns>Return a right string.</returns>
    Public Shared Function Right(ByVal str As String, ByVal length As Integer) As String
        str = If(str, String.Empty)
        If str.Length < length Then
            Return str
        End If

        ' Here the length is at least the requested length, so the start index is never negative;
        ' for example, "abcdef" with 2 starts at 4 and returns "ef".
        Return str.Substring(str.Length - length, length)
    End Function

    ''' <summary> Check if value is DBNull, Nothing or an empty string </summary>
    ''' <param name="value">value</param>
    ''' <returns>return True if value is DBNull, Nothing or an empty string</returns>
    Public Shared Function IsStringDBNullNullOrEmpty(value As Object) As Boolean
        Dim Resultado As Boolean = False
        If DBNull.Value.Equals(value) Then
            Resultado = True
        Else
            ' Convert.ToString turns Nothing into an empty string, so Nothing counts as empty, but
            ' whitespace-only text does not.
            If String.IsNullOrEmpty(Convert.ToString(value)) Then Resultado = True
        End If
        Return Resultado
    End Function

    ''' <summary> Convert String to Double </summary>
    ''' <param name="expression">expression to convert</param>
    ''' <returns>return a candidate result to be double or 0 if fails</returns>
    Public Shared Function Val(ByVal expression As String) As Double
        If expression Is Nothing Then Return 0
        Dim Aux As Double
        ' TryParse follows the current culture, so the decimal separator depends on it; "0" and
        ' unparsable text both return 0.
        If Double.TryParse(expression, Aux) Then
            Return Aux
        Else
            Return 0
        End If
    End Function

    ''' <summary> Convert String to Decimal </summary>
    ''' <param name="expression">expression to convert</param>
    ''' <returns>return a candidate result to be decimal or 0 if fails</returns>
    Public Shared Function ValDec(ByVal expression As String) As Decimal
        If expression Is Nothing Then Return 0
        Dim Aux As Decimal
        If Decimal.TryParse(expression, Aux) Then
            Return Aux
        Else
            Return 0
        End If
    End Function

    ''' <summary> Convert Char to Integer </summary>
    ''' <param name="expression">expression to convert</param>
    ''' <returns>return a candidate result to be Integer or 0 if fails</returns>
    Public Shared Function Val(ByVal expression As Char) As Integer
        Dim Aux As Integer
        ' Only a single digit parses, so '7' gives 7 and '-' gives 0.
        If Integer.TryParse(expression.ToString, Aux) Then
            Return Aux
        End If
        Return 0
    End Function

    ''' <summary> Convert and object in type Decimal </summary>
    ''' <param name="expression">expression to be converted</param>
    ''' <returns>return a value to type Decimal. Else return 0</returns>
    Public Shared Function ObjectToDec(ByVal expression As Object) As Decimal
        Dim Aux As String
        Try
            If expression Is Nothing Then
                Return 0
            Else
                Aux = expression.ToString
                ' IsNumeric screens the text first; the Catch still returns 0 when the text passes
                ' IsNumeric but Decimal conversion fails.
                If IsNumeric(Aux) Then
                    Return Convert.ToDecimal(Aux)
                Else
                    Return 0
                End If
            End If
        Catch ex As Exception
            Return 0
        End Try

    End Function

End Class
