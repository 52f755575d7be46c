''' <summary>
''' Small unit helpers: degrees to radians using ModuleMath.PI, and division by 1000.
''' </summary>
Friend Module ModuleConversion

    '******************************
    ' DegrésÀRadians
    '******************************
    Public Function DegrésÀRadians(ByVal degrés As Double) As Double
        ' For example, 180 degrees gives ModuleMath.PI.
        Return (degrés * ModuleMath.PI) / 180
    End Function

    '******************************
    ' KiloÀMéga
    '******************************
    Public Function KiloÀMéga(ByVal x As Single) As Single
        ' For example, 2500 gives 2.5.
        Return (x / 1000)
    End Function

End Module
