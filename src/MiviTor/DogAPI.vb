''' <summary>
''' Buffer arguments are ByRef Byte, so callers pass the first element of a byte array and the DLL
''' writes through that address. The array must hold at least Length bytes for NTRead and NTWrite,
''' and 16 for NTGetHardwareID. String arguments are passed as ANSI, the default for Declare. Every
''' function returns an Integer status that callers check.
''' </summary>
Module DogAPI
    '扫描厂区加密锁
    'NtFindFirst(NTCode)
    'Purpose:Scan parallel port or USB port for NT protection.
    'Parament:NTCode; release code of the disk -you have to enter the number.
    'Return:Chars; string.
    'Example:int Chars;
    'Chars=NTFindFirst("<release-code>");
    Public Declare Function NTFindFirst Lib "NT77.dll" (ByVal NTCode As String) As Integer

    '取但前加密锁的ID号
    'NTGetHardwareID(HardwareID)
    'Purpose:Scan parallel port as congenital,get 16 bytes hardware ID of the dongle.
    'Parament:HareWareID;16字节ID号.
    'Return:Chars;string.
    'Example:char HardwareId[16];
    'Chars=NTGeHardwareID(&HardwareID[0]);
    '需要修改DLL的NTSCAN加密码才能调用
    Public Declare Function NTGetHardwareID Lib "NT77.dll" (ByRef HardwareID As Byte) As Integer

    '登陆进入到P3加密芯片
    'NTLogin'NtLogin(NTpassword)
    'Purpose:Set password for safe then go into nt module to read program code of P3.
    'Parament:NTPassword; the password must be the string. 
    'Return:Chars;string.
    'Example:int Chars;
    'Chars=NTLogin("<password>");
    Public Declare Function NTLogin Lib "NT77.dll" (ByVal NTpassword As String) As Integer

    '从加密锁中按地址读取数据
    'NTRead(address,Length,pBuffer)
    'Purpose: Read information of length with "counter_num" from "address".
    'Parament:address;read program from this address to P3,which belongs to NT.
    '         length;read from pBuffer to address which in P3 of NT.
    '         Pbuffer; the buffer of the program list.
    'Return:the read data is correct or nor.
    'Example:char pBuffer[]={0};
    '        Nttemp=NTRead(0,4,pBuffer);
    Public Declare Function NTRead Lib "NT77.dll" (ByVal address As Integer, ByVal Length As Integer, ByRef pBuffer As Byte) As Integer

    '向加密锁中写数据
    'NTWrite(address,Length,pBuffer)
    'parament:address ;write program form this address to P3.
    '          Length ;size to read to the address in p3.
    '          pBuffer;buffer in ic list,the buffer is 64K.
    'Rreturn:the written data is correct or nor.
    'Example:Nttemp=NTWrite(0,4'pBuffer);
    Public Declare Function NTWrite Lib "NT77.dll" (ByVal address As Integer, ByVal Length As Integer, ByRef pBuffer As Byte) As Integer

    '退出加密锁
    'NTLogout 
    'Purpose:Closedown the P3 of program list.
    'Parament:Null
    'Return:Null
    'Example:NTLogout();
    Public Declare Function NTLogout Lib "NT77.dll" () As Integer
End Module
