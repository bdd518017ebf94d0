Namespace CoreAudio
    ''' <summary>
    ''' PROPERTYKEY: a property's format id and its id within that format.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)> _
    Public Structure PropertyKey
        Public fmtid As Guid
        Public pid As Integer
    End Structure
End Namespace
