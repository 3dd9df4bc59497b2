' Declarations of the device's native library. Each function returns a TWKB_STATUS, 0 meaning success.
Module TWKB
    Declare Function TWKB_Open Lib "TWKB.dll" (ByRef handle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal serial As String) As Integer
    Declare Function TWKB_GetSerial Lib "TWKB.dll" (ByVal handle As IntPtr, ByVal serial As StringBuilder) As Integer
    Declare Function TWKB_KeyEnable Lib "TWKB.dll" (ByVal handle As IntPtr, ByVal enable As Integer) As Integer
    Declare Function TWKB_ReadSw Lib "TWKB.dll" (ByVal handle As IntPtr, ByRef sw As Byte, ByVal led As Byte) As Integer
    Declare Function TWKB_Close Lib "TWKB.dll" (ByVal handle As IntPtr) As Integer
End Module
