' Stand-in for the Chinese conversions of Microsoft.VisualBasic's StrConv, which throw
' PlatformNotSupportedException under Mono. Being in the program's root namespace, this StrConv is
' found before the imported one. It does the two conversions that the program calls,
' VbStrConv.SimplifiedChinese and VbStrConv.TraditionalChinese, with the system's OpenCC library
' (Debian's libopencc1.1 with libopencc-data).
Imports System.Runtime.InteropServices
Imports System.Text

Module StrConvStandIn

    Private Declare Function opencc_open Lib "libopencc.so.1.1" (ByVal configFileName As String) As IntPtr
    Private Declare Function opencc_convert_utf8 Lib "libopencc.so.1.1" (ByVal opencc As IntPtr, ByVal input As Byte(), ByVal length As UIntPtr) As IntPtr
    Private Declare Sub opencc_convert_utf8_free Lib "libopencc.so.1.1" (ByVal str As IntPtr)
    Private Declare Function opencc_close Lib "libopencc.so.1.1" (ByVal opencc As IntPtr) As Integer

    Public Function StrConv(ByVal str As String, ByVal Conversion As VbStrConv, Optional ByVal LocaleID As Integer = 0) As String
        Dim converter As IntPtr = opencc_open(If(Conversion = VbStrConv.SimplifiedChinese, "t2s.json", "s2t.json"))
        Dim input() As Byte = Encoding.UTF8.GetBytes(str)
        Dim output As IntPtr = opencc_convert_utf8(converter, input, New UIntPtr(CUInt(input.Length)))
        ' the result is a NUL-terminated UTF-8 string that OpenCC allocated; Mono's Ansi is UTF-8.
        Dim converted As String = Marshal.PtrToStringAnsi(output)
        opencc_convert_utf8_free(output)
        opencc_close(converter)
        Return converted
    End Function

End Module
