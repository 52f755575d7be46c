Module ModuleMath

    Public Const PI As Double = 3.14159265358979

    Public Function Arccos(ByVal x As Double) As Double
        On Error Resume Next
        ' 2 * Atan(1) is pi/2, so this equals pi/2 minus Atan(x / Sqrt(1 - x²)).
        Arccos = Math.Atan(-x / Math.Sqrt(-x * x + 1)) + 2 * Math.Atan(1)
        ' Past 1 or -1 by a rounding, Sqrt gives NaN without an error: taken as 0 or pi too.
        If Err.Number <> 0 Or Double.IsNaN(Arccos) Then
            If x > 0.9 Then
                Arccos = 0
            ElseIf x < -0.9 Then
                Arccos = PI
            End If
            Err.Clear()
        End If
        On Error GoTo 0
    End Function

End Module
