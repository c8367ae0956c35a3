''' <summary>
''' What a fingerprint read registers at the clock-in station: an entry or an exit.
''' </summary>
Public Enum TIPO_INGRESO
    INGRESO
    EGRESO
End Enum
