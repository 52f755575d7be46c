' Keeps one module-wide private array of typeCoefficientsNormales records.
Partial Module modNormales


''' <summary>
''' Declared without bounds, so the array stays Nothing until ReDim sizes it.
''' </summary>
Private tabCoefficientsNormales() As typeCoefficientsNormales


End Module
