' Declares a managed COM interface for reading and writing a Windows property store, nested in a
' holder class so callers reach it as IPropertyStoreClass.IPropertyStore.
Namespace CoreAudio
Public Class IPropertyStoreClass
    <Runtime.InteropServices.Guid("886d8eeb-8cf2-4446-8d02-cdba1dbdcf99"), _
     Runtime.InteropServices.InterfaceType(Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)> _
    Interface IPropertyStore
        ''' <summary>
        ''' COM maps these methods to vtable slots in declaration order after IUnknown, so
        ''' reordering or inserting members breaks calls.
        ''' </summary>
        Function GetCount(ByRef count As Integer) As Integer
        Function GetAt(ByVal iProp As Integer, ByRef pkey As PropertyKey) As Integer
        Function GetValue(ByRef key As PropertyKey, ByRef pv As PropVariant) As Integer
        Function SetValue(ByRef key As PropertyKey, ByRef propvar As PropVariant) As Integer
        Function Commit() As Integer
    End Interface
End Class
End Namespace
