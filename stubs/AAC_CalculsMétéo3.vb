' Stand-in for the maker's weather calculation library AAC_CalculsMétéo3, which is not to be had
' here. Only the member that the synthesis report calls. Method: Hargreaves and Samani's estimate
' of the day's global radiation from the temperature range, Rs = kRs * Sqrt(tMax - tMin) * Ra, with
' kRs = 0.16 (inland site) and Ra the extraterrestrial radiation of the latitude and the day of
' the year (FAO Irrigation and Drainage Paper 56, equations 21 to 25 and 50), in MJ/m2 per day.
Namespace AAC_CalculsMétéo3

    Public Class clsRadiationSolaire

        Private Const CONSTANTE_SOLAIRE As Double = 0.082 'MJ/m2/min
        Private Const KRS As Double = 0.16

        ''' <summary>
        ''' Estimated global radiation of one day in MJ/m2. Longitude, time zone and precipitation
        ''' are not used by this method.
        ''' </summary>
        Public Function RadiationSolaireEstiméeQuot(ByVal année As Integer, ByVal jourAnnée As Integer, _
                                                    ByVal latitude As Single, ByVal longitude As Single, _
                                                    ByVal fuseauHoraire As Single, ByVal tempMax As Single, _
                                                    ByVal tempMin As Single, ByVal précip As Single) As Single
            Dim phi As Double = latitude * Math.PI / 180
            Dim nbJours As Integer = If(Date.IsLeapYear(année), 366, 365)
            Dim dr As Double = 1 + 0.033 * Math.Cos(2 * Math.PI * jourAnnée / nbJours)
            Dim déclinaison As Double = 0.409 * Math.Sin(2 * Math.PI * jourAnnée / nbJours - 1.39)
            Dim x As Double = Math.Max(-1, Math.Min(1, -Math.Tan(phi) * Math.Tan(déclinaison)))
            Dim ws As Double = Math.Acos(x)
            Dim ra As Double = 24 * 60 / Math.PI * CONSTANTE_SOLAIRE * dr * _
                (ws * Math.Sin(phi) * Math.Sin(déclinaison) + Math.Cos(phi) * Math.Cos(déclinaison) * Math.Sin(ws))
            Return CSng(KRS * Math.Sqrt(Math.Max(tempMax - tempMin, 0)) * ra)
        End Function

    End Class

End Namespace
