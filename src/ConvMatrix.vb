''' <summary>
''' A square convolution kernel for SafeImageConvolution: each channel becomes the weighted sum of
''' its Size x Size neighbours, divided by Factor and shifted by Offset.
''' </summary>
Public Class ConvMatrix
    Public Size As Integer
    Public Matrix As Integer(,)
    Public Factor As Integer = 1
    Public Offset As Integer = 0
End Class
