' Stand-in for Windows' device property store (what IMMDevice.OpenPropertyStore hands a caller),
' which this machine lacks: it keeps keys and values in memory and is not the system's store.
Imports CoreAudio

Namespace Stubs
    Public Class PropertyStore
        Implements IPropertyStoreClass.IPropertyStore

        Private Const E_INVALIDARG As Integer = &H80070057
        Private Const STG_E_ACCESSDENIED As Integer = &H80030005

        Private ReadOnly access As EStgmAccess
        Private ReadOnly keys As New List(Of PropertyKey)
        Private ReadOnly values As New List(Of PropVariant)

        Public Sub New(ByVal access As EStgmAccess)
            Me.access = access
        End Sub

        Public Function GetCount(ByRef count As Integer) As Integer _
            Implements IPropertyStoreClass.IPropertyStore.GetCount
            count = keys.Count
            Return 0
        End Function

        Public Function GetAt(ByVal iProp As Integer, ByRef pkey As PropertyKey) As Integer _
            Implements IPropertyStoreClass.IPropertyStore.GetAt
            If iProp < 0 OrElse iProp >= keys.Count Then Return E_INVALIDARG
            pkey = keys(iProp)
            Return 0
        End Function

        Public Function GetValue(ByRef key As PropertyKey, ByRef pv As PropVariant) As Integer _
            Implements IPropertyStoreClass.IPropertyStore.GetValue
            Dim index As Integer = keys.IndexOf(key)
            pv = If(index < 0, New PropVariant(), values(index))
            Return 0
        End Function

        Public Function SetValue(ByRef key As PropertyKey, ByRef propvar As PropVariant) As Integer _
            Implements IPropertyStoreClass.IPropertyStore.SetValue
            If access = EStgmAccess.STGM_READ Then Return STG_E_ACCESSDENIED
            Dim index As Integer = keys.IndexOf(key)
            If index < 0 Then
                keys.Add(key)
                values.Add(propvar)
            Else
                values(index) = propvar
            End If
            Return 0
        End Function

        Public Function Commit() As Integer _
            Implements IPropertyStoreClass.IPropertyStore.Commit
            If access = EStgmAccess.STGM_READ Then Return STG_E_ACCESSDENIED
            Return 0
        End Function
    End Class
End Namespace
