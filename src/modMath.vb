Module modMath
    Public Const PI As Double = 3.14159265358979

    Public Function Arccos(ByVal x As Double) As Double

        ' Calcul de l'arc-cosinus

        On Error Resume Next
        ' 2 * Atan(1) equals PI/2, which turns this arctangent into arccos(x).
        Arccos = Math.Atan(-x / Math.Sqrt(-x * x + 1)) + 2 * Math.Atan(1)
        If Err.Number Or Double.IsNaN(Arccos) Then
            ' On error, or NaN from a value past 1 or -1 by a rounding, values near the edges
            ' become 0 or PI.
            If x > 0.9 Then
                Arccos = 0
            ElseIf x < -0.9 Then
                Arccos = PI
            End If
        End If
        On Error GoTo 0

    End Function

    Public Function DegrésÀRadians(ByVal degrés As Double) As Double

        DegrésÀRadians = degrés * PI / 180

    End Function

End Module
