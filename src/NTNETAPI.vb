''' <summary>
''' The dongle maker's native network client library. Every call returns 0 on success, else an
''' error code; a buffer is passed as its first element, ByRef.
''' </summary>
Module NTNETAPI
    Declare Function NTNetConnect Lib "NTNETAPI.dll" (ByVal host As String, ByVal port As Integer) As Integer
    Declare Function NTNetFind Lib "NTNETAPI.dll" (ByVal ntCode As String) As Integer
    Declare Function NTNetGetHardwareID Lib "NTNETAPI.dll" (ByRef buf As Byte) As Integer
    Declare Function NTNetLogin Lib "NTNETAPI.dll" (ByVal password As String) As Integer
    Declare Function NTNetRead Lib "NTNETAPI.dll" (ByVal start As Integer, ByVal count As Integer, ByRef buf As Byte) As Integer
    Declare Function NTNetWrite Lib "NTNETAPI.dll" (ByVal start As Integer, ByVal count As Integer, ByRef buf As Byte) As Integer
    Declare Function NTNetLogout Lib "NTNETAPI.dll" () As Integer
    Declare Function NTNetDisConnect Lib "NTNETAPI.dll" () As Integer
End Module
