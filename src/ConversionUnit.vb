''' <summary>
''' Byte-sized choices of length unit, metric and imperial, including microns.
''' </summary>
Public Enum ConversionUnit As Byte
    millimeters
    centimeters
    meters
    inches
    feet
    microns
End Enum
