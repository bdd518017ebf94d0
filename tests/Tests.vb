Imports System.Runtime.InteropServices
Imports CoreAudio
Imports Xunit

Namespace Tests
    Public Class LibraryTests
        Private Shared Function MaskOfMembers(ByVal enumType As Type, ByVal mask As Integer) As Integer
            Dim bits As Integer = 0
            For Each value As Integer In [Enum].GetValues(enumType)
                If value <> mask Then bits = bits Or value
            Next
            Return bits
        End Function

        <Fact()> _
        Public Sub DeviceStateWordDecodesUnderEachEnumeration()
            Dim word As Integer = &H9
            Assert.Equal(DeviceStates.DEVICE_STATE_ACTIVE Or DeviceStates.DEVICE_STATE_UNPLUGGED, CType(word, DeviceStates))
            Assert.Equal(EDeviceState.DEVICE_STATE_ACTIVE Or EDeviceState.DEVICE_STATE_UNPLUGGED, CType(word, EDeviceState))
            Assert.Equal(MaskOfMembers(GetType(DeviceStates), DeviceStates.DEVICE_STATEMASK_ALL), CInt(DeviceStates.DEVICE_STATEMASK_ALL))
            Assert.Equal(CInt(DeviceStates.DEVICE_STATEMASK_ALL), CInt(EDeviceState.DEVICE_STATEMASK_ALL))
        End Sub

        <Fact()> _
        Public Sub NativeContractHolds()
            Dim store As Type = GetType(IPropertyStoreClass.IPropertyStore)
            Assert.Equal(New Guid("886d8eeb-8cf2-4446-8d02-cdba1dbdcf99"), store.GUID)
            Dim kind As InterfaceTypeAttribute = CType(Attribute.GetCustomAttribute(store, GetType(InterfaceTypeAttribute)), InterfaceTypeAttribute)
            Assert.Equal(ComInterfaceType.InterfaceIsIUnknown, kind.Value)
            Dim names As String() = store.GetMethods().OrderBy(Function(m) m.MetadataToken).Select(Function(m) m.Name).ToArray()
            Assert.Equal(New String() {"GetCount", "GetAt", "GetValue", "SetValue", "Commit"}, names)

            Assert.Equal(20, Marshal.SizeOf(GetType(PropertyKey)))
            Assert.Equal(New IntPtr(0), Marshal.OffsetOf(GetType(PropVariant), "vt"))
            Assert.Equal(New IntPtr(8), Marshal.OffsetOf(GetType(PropVariant), "pwszVal"))
            Assert.True(Marshal.SizeOf(GetType(PropVariant)) >= 8 + 2 * IntPtr.Size)

            Assert.Equal(2, CInt(EStgmAccess.STGM_READWRITE))
            Assert.NotEqual(EStgmAccess.STGM_READ Or EStgmAccess.STGM_WRITE, EStgmAccess.STGM_READWRITE)
        End Sub

        <Fact()> _
        Public Sub LocalizedResourcesFindItsResourceSet()
            Dim culture As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            Assert.NotNull(ResourceAccessors.LocalizedResources.ResourceManager.GetResourceSet(culture, True, False))
        End Sub

        <Fact()> _
        Public Sub SettingsServeOneSynchronizedInstance()
            Assert.Same(Global.My.MySettings.Default, Global.My.MySettingsProperty.Settings)
            Assert.True(Global.My.MySettings.Default.IsSynchronized)
        End Sub
    End Class
End Namespace
