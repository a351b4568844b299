''' <summary>
''' Declares six entry points in NT77.dll: locating the device by a code string, reading its
''' hardware ID, logging in and out with a password, and reading or writing a byte range at an
''' address. Each ByRef Byte parameter passes the first element of a caller-sized buffer.
''' </summary>
Module DogAPI
    Declare Function NTFindFirst Lib "NT77.dll" _
            (ByVal NTCode As String) As Integer

    Declare Function NTGetHardwareID Lib "NT77.dll" _
    (ByRef HardwareID As Byte) As Integer

    Declare Function NTLogin Lib "NT77.dll" _
       (ByVal NTpassword As String) As Integer

    Declare Function NTRead Lib "NT77.dll" _
        (ByVal address As Integer, ByVal Length As Integer, ByRef pBuffer As Byte) As Integer

    Declare Function NTWrite Lib "NT77.dll" _
        (ByVal address As Integer, ByVal Length As Integer, ByRef pBuffer As Byte) As Integer

    Declare Function NTLogout Lib "NT77.dll" _
     () As Integer
End Module
