''' <summary>
''' Holds unsigned word state, a byte buffer, a word block and a running Long count.
''' </summary>
Public Class StreamBuffer
    Private state As UInteger()
    Private buffer As Byte()
    Private block As UInteger()
    Private count As Long
End Class
