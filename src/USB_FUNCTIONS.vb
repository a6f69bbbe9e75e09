''' <summary>
''' Declares Byte-returning entry points exported by usblptio.dll, each bound through Alias to its
''' exported name, plus numeric status constants callers can compare results against.
''' </summary>
Public Module USB_FUNCTIONS

    Declare Function WriteToDevice Lib "usblptio.dll" Alias "DllWriteToDevice" ( _
                        ByVal wPort As Integer, _
                        ByVal uAddr As Byte, _
                        ByVal uData As Byte, _
                        ByVal uInterface As Byte, _
                        ByVal Id As Byte) As Byte


    ''' <summary>
    ''' uData is passed ByRef, so the DLL gets the address of the caller's Byte and can write into
    ''' that variable.
    ''' </summary>
    Declare Function ReadFromDevice Lib "usblptio.dll" Alias "DllReadFromDevice" ( _
                        ByVal wPort As Integer, _
                        ByVal uAddr As Byte, _
                        ByRef uData As Byte, _
                        ByVal uInterface As Byte, _
                        ByVal Id As Byte) As Byte

    Declare Function USBDeviceDetect Lib "usblptio.dll" Alias "DllUSBDeviceDetect" (ByVal Config As Byte) As Byte
    Declare Function USBCloseDevice Lib "usblptio.dll" Alias "DllUSBCloseDevice" () As Byte
    Declare Function GetRegVoltage Lib "usblptio.dll" Alias "DllUSBSendCmd_GetRegVoltage" (ByVal switch As Byte) As Byte
    Declare Function SetRegVoltage Lib "usblptio.dll" Alias "DllUSBSendCmd_SetRegVoltage" (ByVal switch As Byte) As Byte
    Declare Function WriteToPortA Lib "usblptio.dll" Alias "DllUSBSendCmd_WriteToPortA" (ByVal data As Byte) As Byte
    Declare Function WriteToPortB Lib "usblptio.dll" Alias "DllUSBSendCmd_WriteToPortB" (ByVal data As Byte) As Byte
    ''' <summary>
    ''' Alias names must match the DLL exports exactly, including the lower-case "config" here; a
    ''' mismatch surfaces only at first call, as EntryPointNotFoundException.
    ''' </summary>
    Declare Function WriteToPortBConfig Lib "usblptio.dll" Alias "DllUSBSendCmd_WriteToPortBconfig" (ByVal data As Byte) As Byte


    ''' <summary>
    ''' The constants are Integer while every declared result is Byte; comparing them widens the
    ''' Byte.
    ''' </summary>
    Public Const ERROR_OK As Integer = 1
    Public Const ERROR_NA As Integer = 0

    ''' <summary>
    ''' Codes 130 to 136 all fit within a Byte.
    ''' </summary>
    Public Const ERROR_UNDEF As Integer = 130
    Public Const ERROR_USBIO As Integer = 132
    Public Const ERROR_NOACK0 As Integer = 133
    Public Const ERROR_NOACK1 As Integer = 134
    Public Const ERROR_NOACK2 As Integer = 135
    Public Const ERROR_NOACK As Integer = 136
End Module
