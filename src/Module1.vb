''' <summary>
''' Shared globals; forms show English text when ingles equals "SI".
''' </summary>
Module Module1
    Public contadorbloqueo As Integer = 0
    Public mostrado As Integer = 0
    Public haentrado As Integer = 0
    Public tiempo As Integer
    Public opcionesCoronasaver As String()
    Public ingles As String
End Module
