''' <summary>
''' One public flag per study schedule, all False on construction, for the caller to switch on
''' individually.
''' </summary>
Public Class cLimudim
    Public Chumash As Boolean = False
    Public DafYomiBabli As Boolean = False
    Public DafYomiYerushalmi As Boolean = False
    Public Rambam3Peraqim As Boolean = False
    Public RambamPereq As Boolean = False
    Public SepherHamitzvot As Boolean = False
    Public Tanya As Boolean = False
    Public Tehilim As Boolean = False
    Public MishnaYomit As Boolean = False
    Public HalachaYomit As Boolean = False
    Public SevenYears As Boolean = False
    Public Pirqe_Avoth As Boolean = False
    Public Tehilim_Elul As Boolean = False
End Class
