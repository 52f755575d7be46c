' Stand-in for the maker's degree-day library AAC_DegresJours, which is not to be had here. Only the
' member that the weather report calls. Method: the standard simple (averaging) method, the day's
' mean of the maximum, capped at the upper limit, and the minimum, less the base, never below 0.
Namespace AAC_DegresJours

    Public Class clsDegrésJours

        ''' <summary>
        ''' Degree-days of one day. Example: 20 and 8 base 5 give 9; 44 capped at 40 and 10 base 10
        ''' give 15; 6 and 0 base 5 give 0.
        ''' </summary>
        Public Function DegrésJoursStandardSimple(ByVal tMax As Single, ByVal tMin As Single, _
                                                  ByVal tBase As Single, ByVal tMaxLimite As Single) As Single
            Dim moyenne As Single = (Math.Min(tMax, tMaxLimite) + tMin) / 2
            Return Math.Max(moyenne - tBase, 0)
        End Function

    End Class

    Public Class clsDegrésJoursClass
        Inherits clsDegrésJours
    End Class

End Namespace
