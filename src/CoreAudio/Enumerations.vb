' Defines Core Audio device-state flag values that can be combined, plus storage access modes;
' each mask &HF is the OR of bits 1, 2, 4 and 8.
Imports System
Imports System.Runtime.InteropServices

Namespace CoreAudio
#Region "Common Enumerations"
    <Flags()> _
    Public Enum DeviceStates
        DEVICE_STATE_DISABLED = &H2
        DEVICE_STATE_ACTIVE = &H1
        DEVICE_STATE_UNPLUGGED = &H8
        DEVICE_STATE_NOTPRESENT = &H4
        DEVICE_STATEMASK_ALL = &HF
    End Enum

    ''' <summary>
    ''' These are plain values, not flags, so they are not meant to be combined.
    ''' </summary>
    Public Enum EStgmAccess
        STGM_READ = &H0
        STGM_WRITE = &H1
        STGM_READWRITE = &H2
    End Enum
#End Region

#Region "Windows Vista/7 Only Enumerations"
    <Flags()> _
    Public Enum EDeviceState
        DEVICE_STATE_ACTIVE = &H1
        ''' <summary>
        ''' Same native bits as DeviceStates, which also names &amp;H2, disabled.
        ''' </summary>
        DEVICE_STATE_UNPLUGGED = &H8
        DEVICE_STATE_NOTPRESENT = &H4
        ''' <summary>
        ''' Still covers &amp;H2, though this enum names no member for it.
        ''' </summary>
        DEVICE_STATEMASK_ALL = &HF
    End Enum

#End Region
End Namespace
