''' <summary>
''' How one file's values are decoded to 0 and 1: values from CutOffValueFromMin to
''' CutOffValueToMin become CutOffValueReplaceMin, values from CutOffValueFromMax to
''' CutOffValueToMax become CutOffValueReplaceMax.
''' </summary>
Public Class clsCutOffValue
    Public CutOffValueFromMin As Single
    Public CutOffValueToMin As Single
    Public CutOffValueReplaceMin As Single
    Public CutOffValueFromMax As Single
    Public CutOffValueToMax As Single
    Public CutOffValueReplaceMax As Single
    Public CutOffValueUpdate As Boolean
    Public CutOffValueDataType As Integer
End Class
