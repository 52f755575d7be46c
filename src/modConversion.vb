''' <summary>
''' Divides a single-precision value by 1000, so 2500 becomes 2.5.
''' </summary>
Module modConversion
    Public Function KiloÀMéga(ByVal x As Single) As Single
        KiloÀMéga = x / 1000
    End Function
End Module
