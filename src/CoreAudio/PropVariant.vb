Namespace CoreAudio
    ''' <summary>
    ''' PROPVARIANT: the type tag vt, then the value at offset 8. Size 24 is no smaller than the native
    ''' structure (8 bytes and two pointers), so GetValue can write any kind of value into it.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Explicit, Size:=24)> _
    Public Structure PropVariant
        <Runtime.InteropServices.FieldOffset(0)> Public vt As Short
        ''' <summary>
        ''' The string when vt is VT_LPWSTR (31); read it with Marshal.PtrToStringUni.
        ''' </summary>
        <Runtime.InteropServices.FieldOffset(8)> Public pwszVal As IntPtr
    End Structure
End Namespace
