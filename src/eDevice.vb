''' <summary>
''' The module models, as the values that the form keeps in device.
''' </summary>
Public Enum eDevice
    Device_T121 = 0
    Device_T120 = 1
    Device_K120 = 2
    Device_K121 = 3
End Enum
