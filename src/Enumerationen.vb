''' <summary>
''' Named values of the option fields, which the code stores and compares as numbers.
''' </summary>
Public Enum pyKurvenOptionen
    empfohleneNormPYKurven = 0
    empfohleneBodenPYKurven = 1
    BenutzerdefiniertePYKurven = 2
End Enum

Public Enum Balkendodell
    Titze = 0
    Timoshenko = 1
End Enum

Public Enum DefaultICPBedingungen
    TenCom = 0
    InOut = 1
End Enum
