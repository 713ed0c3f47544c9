Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "Ctor"

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()

        End Sub

#End Region

#Region "My.Settings Auto-Save Functionality"
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property CommPort() As String
            Get
                Return CType(Me("CommPort"), String)
            End Get
            Set(ByVal value As String)
                Me("CommPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("230400")> Public Property BaudRate() As String
            Get
                Return CType(Me("BaudRate"), String)
            End Get
            Set(ByVal value As String)
                Me("BaudRate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property HardwareVersionELNOTIX() As String
            Get
                Return CType(Me("HardwareVersionELNOTIX"), String)
            End Get
            Set(ByVal value As String)
                Me("HardwareVersionELNOTIX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property FirmwareVersionELNOTIX() As String
            Get
                Return CType(Me("FirmwareVersionELNOTIX"), String)
            End Get
            Set(ByVal value As String)
                Me("FirmwareVersionELNOTIX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property BluetoothAddressELNOTIX() As String
            Get
                Return CType(Me("BluetoothAddressELNOTIX"), String)
            End Get
            Set(ByVal value As String)
                Me("BluetoothAddressELNOTIX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property DeviceNameELNOTIX() As String
            Get
                Return CType(Me("DeviceNameELNOTIX"), String)
            End Get
            Set(ByVal value As String)
                Me("DeviceNameELNOTIX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property AuthorizedCopy() As Boolean
            Get
                Return CType(Me("AuthorizedCopy"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AuthorizedCopy") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property DemoExpirationDate() As String
            Get
                Return CType(Me("DemoExpirationDate"), String)
            End Get
            Set(ByVal value As String)
                Me("DemoExpirationDate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property LicensedUser() As String
            Get
                Return CType(Me("LicensedUser"), String)
            End Get
            Set(ByVal value As String)
                Me("LicensedUser") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property LicensedCompany() As String
            Get
                Return CType(Me("LicensedCompany"), String)
            End Get
            Set(ByVal value As String)
                Me("LicensedCompany") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property DemoCopy() As Boolean
            Get
                Return CType(Me("DemoCopy"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("DemoCopy") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property ConfirmExit() As Boolean
            Get
                Return CType(Me("ConfirmExit"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ConfirmExit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property DongleName() As String
            Get
                Return CType(Me("DongleName"), String)
            End Get
            Set(ByVal value As String)
                Me("DongleName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property DongleAddress() As String
            Get
                Return CType(Me("DongleAddress"), String)
            End Get
            Set(ByVal value As String)
                Me("DongleAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("10")> Public Property DefaultDeviceScanTime() As Integer
            Get
                Return CType(Me("DefaultDeviceScanTime"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("DefaultDeviceScanTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> Public Property LastDongleNumber() As ULong
            Get
                Return CType(Me("LastDongleNumber"), ULong)
            End Get
            Set(ByVal value As ULong)
                Me("LastDongleNumber") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property FilterScanUsingCOD() As Boolean
            Get
                Return CType(Me("FilterScanUsingCOD"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("FilterScanUsingCOD") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("60")> Public Property ScanSeconds() As Integer
            Get
                Return CType(Me("ScanSeconds"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ScanSeconds") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Default")> Public Property Appearance() As String
            Get
                Return CType(Me("Appearance"), String)
            End Get
            Set(ByVal value As String)
                Me("Appearance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2006-01-01")> Public Property DeviceClockTime() As Date
            Get
                Return CType(Me("DeviceClockTime"), Date)
            End Get
            Set(ByVal value As Date)
                Me("DeviceClockTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> Public Property TotalDeviceBlocks() As UShort
            Get
                Return CType(Me("TotalDeviceBlocks"), UShort)
            End Get
            Set(ByVal value As UShort)
                Me("TotalDeviceBlocks") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> Public Property DeviceBlockSize() As UShort
            Get
                Return CType(Me("DeviceBlockSize"), UShort)
            End Get
            Set(ByVal value As UShort)
                Me("DeviceBlockSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> Public Property DeviceLastShotBlockID() As Integer
            Get
                Return CType(Me("DeviceLastShotBlockID"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("DeviceLastShotBlockID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property DeviceWellName() As String
            Get
                Return CType(Me("DeviceWellName"), String)
            End Get
            Set(ByVal value As String)
                Me("DeviceWellName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property DeviceUWI() As String
            Get
                Return CType(Me("DeviceUWI"), String)
            End Get
            Set(ByVal value As String)
                Me("DeviceUWI") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("600")> Public Property CalibrationShotLength() As UInteger
            Get
                Return CType(Me("CalibrationShotLength"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("CalibrationShotLength") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> Public Property ScheduleBlockID() As Integer
            Get
                Return CType(Me("ScheduleBlockID"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ScheduleBlockID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> Public Property ScheduleState() As Integer
            Get
                Return CType(Me("ScheduleState"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ScheduleState") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property SyncClockMinutes() As Integer
            Get
                Return CType(Me("SyncClockMinutes"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SyncClockMinutes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property ViewShot_ShowRawSignal() As Boolean
            Get
                Return CType(Me("ViewShot_ShowRawSignal"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ViewShot_ShowRawSignal") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property ViewShot_ShowSKTrace() As Boolean
            Get
                Return CType(Me("ViewShot_ShowSKTrace"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ViewShot_ShowSKTrace") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property ViewShot_ShowAGData() As Boolean
            Get
                Return CType(Me("ViewShot_ShowAGData"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ViewShot_ShowAGData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property ViewShot_ShowCFData() As Boolean
            Get
                Return CType(Me("ViewShot_ShowCFData"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ViewShot_ShowCFData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property ViewShot_ShowPeaksOnlyData() As Boolean
            Get
                Return CType(Me("ViewShot_ShowPeaksOnlyData"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ViewShot_ShowPeaksOnlyData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property BatchKicks_ShowRawSignal() As Boolean
            Get
                Return CType(Me("BatchKicks_ShowRawSignal"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BatchKicks_ShowRawSignal") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property BatchKicks_ShowSKTrace() As Boolean
            Get
                Return CType(Me("BatchKicks_ShowSKTrace"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BatchKicks_ShowSKTrace") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property BatchKicks_ShowAGData() As Boolean
            Get
                Return CType(Me("BatchKicks_ShowAGData"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BatchKicks_ShowAGData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property RollingCount_ShowAGData() As Boolean
            Get
                Return CType(Me("RollingCount_ShowAGData"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RollingCount_ShowAGData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property RollingCount_ShowCFData() As Boolean
            Get
                Return CType(Me("RollingCount_ShowCFData"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RollingCount_ShowCFData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property RollingCount_ShowPeaksOnlyData() As Boolean
            Get
                Return CType(Me("RollingCount_ShowPeaksOnlyData"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RollingCount_ShowPeaksOnlyData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property CalUpgrade() As Boolean
            Get
                Return CType(Me("CalUpgrade"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CalUpgrade") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property BatchKicks_AntiAliasing() As Boolean
            Get
                Return CType(Me("BatchKicks_AntiAliasing"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BatchKicks_AntiAliasing") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Visible")> Public Property BatchKicks_OptionsPanel() As String
            Get
                Return CType(Me("BatchKicks_OptionsPanel"), String)
            End Get
            Set(ByVal value As String)
                Me("BatchKicks_OptionsPanel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Visible")> Public Property BatchKicks_DataGridPanel() As String
            Get
                Return CType(Me("BatchKicks_DataGridPanel"), String)
            End Get
            Set(ByVal value As String)
                Me("BatchKicks_DataGridPanel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property RollingCount_SnapToPeaks() As Boolean
            Get
                Return CType(Me("RollingCount_SnapToPeaks"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RollingCount_SnapToPeaks") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.5")> Public Property RollingCount_CollarTolerance() As Single
            Get
                Return CType(Me("RollingCount_CollarTolerance"), Single)
            End Get
            Set(ByVal value As Single)
                Me("RollingCount_CollarTolerance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("192, 255, 192")> Public Property RollingCount_ActiveHighlight() As System.Drawing.Color
            Get
                Return CType(Me("RollingCount_ActiveHighlight"), System.Drawing.Color)
            End Get
            Set(ByVal value As System.Drawing.Color)
                Me("RollingCount_ActiveHighlight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("192, 192, 255")> Public Property RollingCount_InactiveHighlight() As System.Drawing.Color
            Get
                Return CType(Me("RollingCount_InactiveHighlight"), System.Drawing.Color)
            End Get
            Set(ByVal value As System.Drawing.Color)
                Me("RollingCount_InactiveHighlight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("255, 224, 192")> Public Property RollingCount_Printing_OddHighlight() As System.Drawing.Color
            Get
                Return CType(Me("RollingCount_Printing_OddHighlight"), System.Drawing.Color)
            End Get
            Set(ByVal value As System.Drawing.Color)
                Me("RollingCount_Printing_OddHighlight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("255, 192, 128")> Public Property RollingCount_Printing_EvenHighlight() As System.Drawing.Color
            Get
                Return CType(Me("RollingCount_Printing_EvenHighlight"), System.Drawing.Color)
            End Get
            Set(ByVal value As System.Drawing.Color)
                Me("RollingCount_Printing_EvenHighlight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property ComputerID() As Integer
            Get
                Return CType(Me("ComputerID"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ComputerID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> Public Property TOMS_SetCommandMode() As UInteger
            Get
                Return CType(Me("TOMS_SetCommandMode"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_SetCommandMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> Public Property TOMS_EndCommandMode() As UInteger
            Get
                Return CType(Me("TOMS_EndCommandMode"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_EndCommandMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> Public Property TOMS_RebootDongle() As UInteger
            Get
                Return CType(Me("TOMS_RebootDongle"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_RebootDongle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("500")> Public Property TOMS_ConnectedViaBluetooth() As UInteger
            Get
                Return CType(Me("TOMS_ConnectedViaBluetooth"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_ConnectedViaBluetooth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("300")> Public Property TOMS_GetDongleVersion() As UInteger
            Get
                Return CType(Me("TOMS_GetDongleVersion"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_GetDongleVersion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("300")> Public Property TOMS_GetDongleAddress() As UInteger
            Get
                Return CType(Me("TOMS_GetDongleAddress"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_GetDongleAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("3000")> Public Property TOMS_ConnectToDevice() As UInteger
            Get
                Return CType(Me("TOMS_ConnectToDevice"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_ConnectToDevice") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("500")> Public Property TOMS_SetFastMode() As UInteger
            Get
                Return CType(Me("TOMS_SetFastMode"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_SetFastMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("300")> Public Property TOMS_KillConnection() As UInteger
            Get
                Return CType(Me("TOMS_KillConnection"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_KillConnection") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property TA_SetCommandMode() As UInteger
            Get
                Return CType(Me("TA_SetCommandMode"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_SetCommandMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property TA_EndCommandMode() As UInteger
            Get
                Return CType(Me("TA_EndCommandMode"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_EndCommandMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property TA_RebootDongle() As UInteger
            Get
                Return CType(Me("TA_RebootDongle"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_RebootDongle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property TA_ConnectedViaBluetooth() As UInteger
            Get
                Return CType(Me("TA_ConnectedViaBluetooth"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_ConnectedViaBluetooth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property TA_GetDongleVersion() As UInteger
            Get
                Return CType(Me("TA_GetDongleVersion"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_GetDongleVersion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property TA_GetDongleAddress() As UInteger
            Get
                Return CType(Me("TA_GetDongleAddress"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_GetDongleAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property TA_ConnectToDevice() As UInteger
            Get
                Return CType(Me("TA_ConnectToDevice"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_ConnectToDevice") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property TA_SetFastMode() As UInteger
            Get
                Return CType(Me("TA_SetFastMode"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_SetFastMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property TA_KillConnection() As UInteger
            Get
                Return CType(Me("TA_KillConnection"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_KillConnection") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> Public Property PBMS_SetCommandMode() As UInteger
            Get
                Return CType(Me("PBMS_SetCommandMode"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_SetCommandMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> Public Property PBMS_EndCommandMode() As UInteger
            Get
                Return CType(Me("PBMS_EndCommandMode"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_EndCommandMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_RebootDongle() As UInteger
            Get
                Return CType(Me("PBMS_RebootDongle"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_RebootDongle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_ConnectedViaBluetooth() As UInteger
            Get
                Return CType(Me("PBMS_ConnectedViaBluetooth"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_ConnectedViaBluetooth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_GetDongleVersion() As UInteger
            Get
                Return CType(Me("PBMS_GetDongleVersion"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_GetDongleVersion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_GetDongleAddress() As UInteger
            Get
                Return CType(Me("PBMS_GetDongleAddress"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_GetDongleAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_ConnectToDevice() As UInteger
            Get
                Return CType(Me("PBMS_ConnectToDevice"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_ConnectToDevice") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> Public Property PBMS_SetFastMode() As UInteger
            Get
                Return CType(Me("PBMS_SetFastMode"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_SetFastMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> Public Property PBMS_KillConnection() As UInteger
            Get
                Return CType(Me("PBMS_KillConnection"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_KillConnection") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> Public Property PAMS_SetCommandMode() As UInteger
            Get
                Return CType(Me("PAMS_SetCommandMode"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_SetCommandMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PAMS_EndCommandMode() As UInteger
            Get
                Return CType(Me("PAMS_EndCommandMode"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_EndCommandMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PAMS_RebootDongle() As UInteger
            Get
                Return CType(Me("PAMS_RebootDongle"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_RebootDongle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PAMS_ConnectedViaBluetooth() As UInteger
            Get
                Return CType(Me("PAMS_ConnectedViaBluetooth"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_ConnectedViaBluetooth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PAMS_GetDongleVersion() As UInteger
            Get
                Return CType(Me("PAMS_GetDongleVersion"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_GetDongleVersion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PAMS_GetDongleAddress() As UInteger
            Get
                Return CType(Me("PAMS_GetDongleAddress"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_GetDongleAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PAMS_ConnectToDevice() As UInteger
            Get
                Return CType(Me("PAMS_ConnectToDevice"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_ConnectToDevice") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PAMS_SetFastMode() As UInteger
            Get
                Return CType(Me("PAMS_SetFastMode"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_SetFastMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PAMS_KillConnection() As UInteger
            Get
                Return CType(Me("PAMS_KillConnection"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_KillConnection") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("975")> Public Property TOMS_ReadStatus() As UInteger
            Get
                Return CType(Me("TOMS_ReadStatus"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_ReadStatus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("975")> Public Property TOMS_ManualShot() As UInteger
            Get
                Return CType(Me("TOMS_ManualShot"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_ManualShot") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("975")> Public Property TOMS_FFSRead() As UInteger
            Get
                Return CType(Me("TOMS_FFSRead"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_FFSRead") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("975")> Public Property TOMS_FFSWrite() As UInteger
            Get
                Return CType(Me("TOMS_FFSWrite"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_FFSWrite") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("975")> Public Property TOMS_FFSAlloc() As UInteger
            Get
                Return CType(Me("TOMS_FFSAlloc"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_FFSAlloc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("975")> Public Property TOMS_FFSFree() As UInteger
            Get
                Return CType(Me("TOMS_FFSFree"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_FFSFree") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("975")> Public Property TOMS_FFSFind() As UInteger
            Get
                Return CType(Me("TOMS_FFSFind"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_FFSFind") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("975")> Public Property TOMS_SetTime() As UInteger
            Get
                Return CType(Me("TOMS_SetTime"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TOMS_SetTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4")> Public Property TA_ReadStatus() As UInteger
            Get
                Return CType(Me("TA_ReadStatus"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_ReadStatus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4")> Public Property TA_ManualShot() As UInteger
            Get
                Return CType(Me("TA_ManualShot"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_ManualShot") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4")> Public Property TA_FFSRead() As UInteger
            Get
                Return CType(Me("TA_FFSRead"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_FFSRead") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4")> Public Property TA_FFSWrite() As UInteger
            Get
                Return CType(Me("TA_FFSWrite"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_FFSWrite") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4")> Public Property TA_FFSAlloc() As UInteger
            Get
                Return CType(Me("TA_FFSAlloc"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_FFSAlloc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4")> Public Property TA_FFSFree() As UInteger
            Get
                Return CType(Me("TA_FFSFree"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_FFSFree") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4")> Public Property TA_FFSFind() As UInteger
            Get
                Return CType(Me("TA_FFSFind"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_FFSFind") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4")> Public Property TA_SetTime() As UInteger
            Get
                Return CType(Me("TA_SetTime"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("TA_SetTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_ReadStatus() As UInteger
            Get
                Return CType(Me("PBMS_ReadStatus"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_ReadStatus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_ManualShot() As UInteger
            Get
                Return CType(Me("PBMS_ManualShot"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_ManualShot") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_FFSRead() As UInteger
            Get
                Return CType(Me("PBMS_FFSRead"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_FFSRead") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_FFSWrite() As UInteger
            Get
                Return CType(Me("PBMS_FFSWrite"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_FFSWrite") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_FFSAlloc() As UInteger
            Get
                Return CType(Me("PBMS_FFSAlloc"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_FFSAlloc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_FFSFree() As UInteger
            Get
                Return CType(Me("PBMS_FFSFree"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_FFSFree") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_FFSFind() As UInteger
            Get
                Return CType(Me("PBMS_FFSFind"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_FFSFind") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PBMS_SetTime() As UInteger
            Get
                Return CType(Me("PBMS_SetTime"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PBMS_SetTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("25")> Public Property PAMS_ReadStatus() As UInteger
            Get
                Return CType(Me("PAMS_ReadStatus"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_ReadStatus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("25")> Public Property PAMS_ManualShot() As UInteger
            Get
                Return CType(Me("PAMS_ManualShot"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_ManualShot") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("25")> Public Property PAMS_FFSRead() As UInteger
            Get
                Return CType(Me("PAMS_FFSRead"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_FFSRead") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("25")> Public Property PAMS_FFSWrite() As UInteger
            Get
                Return CType(Me("PAMS_FFSWrite"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_FFSWrite") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("25")> Public Property PAMS_FFSAlloc() As UInteger
            Get
                Return CType(Me("PAMS_FFSAlloc"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_FFSAlloc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("25")> Public Property PAMS_FFSFree() As UInteger
            Get
                Return CType(Me("PAMS_FFSFree"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_FFSFree") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("25")> Public Property PAMS_FFSFind() As UInteger
            Get
                Return CType(Me("PAMS_FFSFind"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_FFSFind") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("25")> Public Property PAMS_SetTime() As UInteger
            Get
                Return CType(Me("PAMS_SetTime"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("PAMS_SetTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property CurveFit_FitOrder() As Integer
            Get
                Return CType(Me("CurveFit_FitOrder"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("CurveFit_FitOrder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1.7")> Public Property CurveFit_SigmaAtWindowEnd() As Double
            Get
                Return CType(Me("CurveFit_SigmaAtWindowEnd"), Double)
            End Get
            Set(ByVal value As Double)
                Me("CurveFit_SigmaAtWindowEnd") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property CurveFit_MinWindowSizeRange() As Double
            Get
                Return CType(Me("CurveFit_MinWindowSizeRange"), Double)
            End Get
            Set(ByVal value As Double)
                Me("CurveFit_MinWindowSizeRange") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property CurveFit_MinWindowSizeFraction() As Double
            Get
                Return CType(Me("CurveFit_MinWindowSizeFraction"), Double)
            End Get
            Set(ByVal value As Double)
                Me("CurveFit_MinWindowSizeFraction") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property CurveFit_MinPointsToUseCount() As Integer
            Get
                Return CType(Me("CurveFit_MinPointsToUseCount"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("CurveFit_MinPointsToUseCount") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.15")> Public Property CurveFit_MinPointsToUseFraction() As Double
            Get
                Return CType(Me("CurveFit_MinPointsToUseFraction"), Double)
            End Get
            Set(ByVal value As Double)
                Me("CurveFit_MinPointsToUseFraction") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property CurveFit_ForceEqualNumSourcePtsOnEachSide() As Boolean
            Get
                Return CType(Me("CurveFit_ForceEqualNumSourcePtsOnEachSide"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CurveFit_ForceEqualNumSourcePtsOnEachSide") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property CurveFit_SmoothValues() As Boolean
            Get
                Return CType(Me("CurveFit_SmoothValues"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CurveFit_SmoothValues") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PressureSmoothing_MinPointsToUseCount() As String
            Get
                Return CType(Me("PressureSmoothing_MinPointsToUseCount"), String)
            End Get
            Set(ByVal value As String)
                Me("PressureSmoothing_MinPointsToUseCount") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property PressureSmoothing_FitOrder() As Integer
            Get
                Return CType(Me("PressureSmoothing_FitOrder"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PressureSmoothing_FitOrder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1.7")> Public Property PressureSmoothing_SigmaAtWindowEnd() As Double
            Get
                Return CType(Me("PressureSmoothing_SigmaAtWindowEnd"), Double)
            End Get
            Set(ByVal value As Double)
                Me("PressureSmoothing_SigmaAtWindowEnd") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PressureSmoothing_MinWindowSizeRange() As Double
            Get
                Return CType(Me("PressureSmoothing_MinWindowSizeRange"), Double)
            End Get
            Set(ByVal value As Double)
                Me("PressureSmoothing_MinWindowSizeRange") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property PressureSmoothing_MinWindowSizeFraction() As Double
            Get
                Return CType(Me("PressureSmoothing_MinWindowSizeFraction"), Double)
            End Get
            Set(ByVal value As Double)
                Me("PressureSmoothing_MinWindowSizeFraction") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.15")> Public Property PressureSmoothing_MinPointsToUseFraction() As Double
            Get
                Return CType(Me("PressureSmoothing_MinPointsToUseFraction"), Double)
            End Get
            Set(ByVal value As Double)
                Me("PressureSmoothing_MinPointsToUseFraction") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property PressureSmoothing_ForceEqualNumSourcePtsOnEachSide() As Boolean
            Get
                Return CType(Me("PressureSmoothing_ForceEqualNumSourcePtsOnEachSide"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("PressureSmoothing_ForceEqualNumSourcePtsOnEachSide") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")> Public Property MaximumSaveAttemptsNRT() As Integer
            Get
                Return CType(Me("MaximumSaveAttemptsNRT"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MaximumSaveAttemptsNRT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property SaveLocationNRT() As String
            Get
                Return CType(Me("SaveLocationNRT"), String)
            End Get
            Set(ByVal value As String)
                Me("SaveLocationNRT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property SaveLocationManualShotNRT() As String
            Get
                Return CType(Me("SaveLocationManualShotNRT"), String)
            End Get
            Set(ByVal value As String)
                Me("SaveLocationManualShotNRT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property DownloadShotAfterFiring() As Boolean
            Get
                Return CType(Me("DownloadShotAfterFiring"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("DownloadShotAfterFiring") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property NewColumnsAfter_v1400() As Boolean
            Get
                Return CType(Me("NewColumnsAfter_v1400"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("NewColumnsAfter_v1400") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property ViewShot_ZoomFactor() As UInteger
            Get
                Return CType(Me("ViewShot_ZoomFactor"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("ViewShot_ZoomFactor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> Public Property RollingCalliperCount_ZoomFactor() As UInteger
            Get
                Return CType(Me("RollingCalliperCount_ZoomFactor"), UInteger)
            End Get
            Set(ByVal value As UInteger)
                Me("RollingCalliperCount_ZoomFactor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property ChangeToDownloadFolder() As Boolean
            Get
                Return CType(Me("ChangeToDownloadFolder"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ChangeToDownloadFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")> Public Property MaximumSaveAttemptsManualShotNRT() As Integer
            Get
                Return CType(Me("MaximumSaveAttemptsManualShotNRT"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MaximumSaveAttemptsManualShotNRT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property ZipNRTFiles() As Boolean
            Get
                Return CType(Me("ZipNRTFiles"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ZipNRTFiles") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property SaveLocationNRTZipFile() As String
            Get
                Return CType(Me("SaveLocationNRTZipFile"), String)
            End Get
            Set(ByVal value As String)
                Me("SaveLocationNRTZipFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property DeleteNRTFilesAfterZipping() As Boolean
            Get
                Return CType(Me("DeleteNRTFilesAfterZipping"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("DeleteNRTFilesAfterZipping") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property FixedApplicationStartFolder() As Boolean
            Get
                Return CType(Me("FixedApplicationStartFolder"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("FixedApplicationStartFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> Public Property ApplicationStartFolderPath() As String
            Get
                Return CType(Me("ApplicationStartFolderPath"), String)
            End Get
            Set(ByVal value As String)
                Me("ApplicationStartFolderPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property IsManualShotInstrument() As Boolean
            Get
                Return CType(Me("IsManualShotInstrument"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("IsManualShotInstrument") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property IsShotSchedulingEnabled() As Boolean
            Get
                Return CType(Me("IsShotSchedulingEnabled"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("IsShotSchedulingEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property S2SM_DelayBeforeShot() As Boolean
            Get
                Return CType(Me("S2SM_DelayBeforeShot"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("S2SM_DelayBeforeShot") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("10")> Public Property S2SM_ShotDelaySeconds() As Integer
            Get
                Return CType(Me("S2SM_ShotDelaySeconds"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("S2SM_ShotDelaySeconds") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property S2SM_PlayAudioCues() As Boolean
            Get
                Return CType(Me("S2SM_PlayAudioCues"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("S2SM_PlayAudioCues") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property S2SM_UseVoiceCues() As Boolean
            Get
                Return CType(Me("S2SM_UseVoiceCues"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("S2SM_UseVoiceCues") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Rachel")> Public Property S2SM_VoiceName() As String
            Get
                Return CType(Me("S2SM_VoiceName"), String)
            End Get
            Set(ByVal value As String)
                Me("S2SM_VoiceName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Beep")> Public Property S2SM_SFXName() As String
            Get
                Return CType(Me("S2SM_SFXName"), String)
            End Get
            Set(ByVal value As String)
                Me("S2SM_SFXName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> Public Property OptionStartWithDeviceCommunications() As Boolean
            Get
                Return CType(Me("OptionStartWithDeviceCommunications"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("OptionStartWithDeviceCommunications") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("FIRSTPOINT")> Public Property StartDetect_DetectionMethod() As String
            Get
                Return CType(Me("StartDetect_DetectionMethod"), String)
            End Get
            Set(ByVal value As String)
                Me("StartDetect_DetectionMethod") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.25")> Public Property StartDetect_StartWindow() As Single
            Get
                Return CType(Me("StartDetect_StartWindow"), Single)
            End Get
            Set(ByVal value As Single)
                Me("StartDetect_StartWindow") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.1")> Public Property StartDetect_FixedLocation() As Single
            Get
                Return CType(Me("StartDetect_FixedLocation"), Single)
            End Get
            Set(ByVal value As Single)
                Me("StartDetect_FixedLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("AUTOGAINED")> Public Property KickDetect_ZeroCrossingTypeAG() As String
            Get
                Return CType(Me("KickDetect_ZeroCrossingTypeAG"), String)
            End Get
            Set(ByVal value As String)
                Me("KickDetect_ZeroCrossingTypeAG") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("SKFILTER")> Public Property KickDetect_ZeroCrossingTypeSK() As String
            Get
                Return CType(Me("KickDetect_ZeroCrossingTypeSK"), String)
            End Get
            Set(ByVal value As String)
                Me("KickDetect_ZeroCrossingTypeSK") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.5")> Public Property KickDetect_IgnoreAfterStartAG() As Single
            Get
                Return CType(Me("KickDetect_IgnoreAfterStartAG"), Single)
            End Get
            Set(ByVal value As Single)
                Me("KickDetect_IgnoreAfterStartAG") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("30")> Public Property KickDetect_BoundaryAfterStartAG() As Single
            Get
                Return CType(Me("KickDetect_BoundaryAfterStartAG"), Single)
            End Get
            Set(ByVal value As Single)
                Me("KickDetect_BoundaryAfterStartAG") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.5")> Public Property KickDetect_PercentofMaxAG() As Single
            Get
                Return CType(Me("KickDetect_PercentofMaxAG"), Single)
            End Get
            Set(ByVal value As Single)
                Me("KickDetect_PercentofMaxAG") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("5")> Public Property KickDetect_MultipleAG() As Short
            Get
                Return CType(Me("KickDetect_MultipleAG"), Short)
            End Get
            Set(ByVal value As Short)
                Me("KickDetect_MultipleAG") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.05")> Public Property KickDetect_SignificantPeakPercentAG() As Single
            Get
                Return CType(Me("KickDetect_SignificantPeakPercentAG"), Single)
            End Get
            Set(ByVal value As Single)
                Me("KickDetect_SignificantPeakPercentAG") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.5")> Public Property KickDetect_LookAheadAG() As Single
            Get
                Return CType(Me("KickDetect_LookAheadAG"), Single)
            End Get
            Set(ByVal value As Single)
                Me("KickDetect_LookAheadAG") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property KickDetect_WorkBackwardsAG() As Boolean
            Get
                Return CType(Me("KickDetect_WorkBackwardsAG"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("KickDetect_WorkBackwardsAG") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.2")> Public Property KickDetect_IgnoreAfterStartSK() As Single
            Get
                Return CType(Me("KickDetect_IgnoreAfterStartSK"), Single)
            End Get
            Set(ByVal value As Single)
                Me("KickDetect_IgnoreAfterStartSK") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("30")> Public Property KickDetect_BoundaryAfterStartSK() As Single
            Get
                Return CType(Me("KickDetect_BoundaryAfterStartSK"), Single)
            End Get
            Set(ByVal value As Single)
                Me("KickDetect_BoundaryAfterStartSK") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.33")> Public Property KickDetect_PercentOfMaxSK() As Single
            Get
                Return CType(Me("KickDetect_PercentOfMaxSK"), Single)
            End Get
            Set(ByVal value As Single)
                Me("KickDetect_PercentOfMaxSK") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> Public Property KickDetect_WorkBackwardsSK() As Boolean
            Get
                Return CType(Me("KickDetect_WorkBackwardsSK"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("KickDetect_WorkBackwardsSK") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("SKFILTER")> Public Property KickDetect_DetectionMethod() As String
            Get
                Return CType(Me("KickDetect_DetectionMethod"), String)
            End Get
            Set(ByVal value As String)
                Me("KickDetect_DetectionMethod") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("93.0")> Public Property AVCalc_AtmosphericPressure() As String
            Get
                Return CType(Me("AVCalc_AtmosphericPressure"), String)
            End Get
            Set(ByVal value As String)
                Me("AVCalc_AtmosphericPressure") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Specify")> Public Property AVCalc_TemperatureGradientType() As String
            Get
                Return CType(Me("AVCalc_TemperatureGradientType"), String)
            End Get
            Set(ByVal value As String)
                Me("AVCalc_TemperatureGradientType") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Calculate")> Public Property AVCalc_CriticalProperties() As String
            Get
                Return CType(Me("AVCalc_CriticalProperties"), String)
            End Get
            Set(ByVal value As String)
                Me("AVCalc_CriticalProperties") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("101.325")> Public Property AVCalc_SpecifiedAtmosphericPressure() As Single
            Get
                Return CType(Me("AVCalc_SpecifiedAtmosphericPressure"), Single)
            End Get
            Set(ByVal value As Single)
                Me("AVCalc_SpecifiedAtmosphericPressure") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.7")> Public Property AVCalc_GasSpecificGravity() As Single
            Get
                Return CType(Me("AVCalc_GasSpecificGravity"), Single)
            End Get
            Set(ByVal value As Single)
                Me("AVCalc_GasSpecificGravity") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("9.5")> Public Property AVCalc_AverageJointLength() As Single
            Get
                Return CType(Me("AVCalc_AverageJointLength"), Single)
            End Get
            Set(ByVal value As Single)
                Me("AVCalc_AverageJointLength") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.035")> Public Property AVCalc_SpecifiedTemperatureGradient() As Single
            Get
                Return CType(Me("AVCalc_SpecifiedTemperatureGradient"), Single)
            End Get
            Set(ByVal value As Single)
                Me("AVCalc_SpecifiedTemperatureGradient") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property AVCalc_WellheadTemperature() As Single
            Get
                Return CType(Me("AVCalc_WellheadTemperature"), Single)
            End Get
            Set(ByVal value As Single)
                Me("AVCalc_WellheadTemperature") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property AVCalc_BottomTemperature() As Single
            Get
                Return CType(Me("AVCalc_BottomTemperature"), Single)
            End Get
            Set(ByVal value As Single)
                Me("AVCalc_BottomTemperature") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property AVCalc_MPP() As Single
            Get
                Return CType(Me("AVCalc_MPP"), Single)
            End Get
            Set(ByVal value As Single)
                Me("AVCalc_MPP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property AVCalc_CriticalTemperature() As Single
            Get
                Return CType(Me("AVCalc_CriticalTemperature"), Single)
            End Get
            Set(ByVal value As Single)
                Me("AVCalc_CriticalTemperature") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> Public Property AVCalc_CriticalPressure() As Single
            Get
                Return CType(Me("AVCalc_CriticalPressure"), Single)
            End Get
            Set(ByVal value As Single)
                Me("AVCalc_CriticalPressure") = value
            End Set
        End Property

    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.GalviVo.My.MySettings
            Get
                Return Global.GalviVo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
