''' <summary>
''' Names the Integer value -20 as ExStyle, so callers can pass it by name.
''' </summary>
Public Enum GWL As Integer
    ExStyle = -20
End Enum
