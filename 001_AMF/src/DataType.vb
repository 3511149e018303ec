''' <summary>
''' AMF0 type markers, the first byte of each value that AMFPostDataBody writes.
''' Array is the strict array: a 32-bit count followed by the values.
''' </summary>
Public Enum DataType As Byte
    Number = &H0
    [Boolean] = &H1
    [String] = &H2
    Array = &HA
End Enum
