Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module ResourceStrings

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property Manager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CP700Tool.Resources", GetType(ResourceStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Cp310FmdNoDataError() As String
            Get
                Return Manager.GetString("CP310_ERROR_FMD_NODATA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cp310FmiReadError() As String
            Get
                Return Manager.GetString("CP310_ERROR_FMI_READ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cp310FmuError() As String
            Get
                Return Manager.GetString("CP310_ERROR_FMU", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cp310GetFileSizeError() As String
            Get
                Return Manager.GetString("CP310_ERROR_GET_FILE_SIZE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cp500DriveRateRangeError() As String
            Get
                Return Manager.GetString("CP500_ERROR_DriveRate0To1000", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cp500GetTrgWidthError() As String
            Get
                Return Manager.GetString("CP500_ERROR_Get_TRGWidth", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cp500InputError() As String
            Get
                Return Manager.GetString("CP500_ERROR_INPUT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cp500NotReadyError() As String
            Get
                Return Manager.GetString("CP500_ERROR_NotReady", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cp500SaveSettingsError() As String
            Get
                Return Manager.GetString("CP500_ERROR_SaveSettings", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cp500Trg10To100000Error() As String
            Get
                Return Manager.GetString("CP500_ERROR_TRG10To100000", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cp500TriggerWidthError() As String
            Get
                Return Manager.GetString("CP500_ERROR_TriggerWidth", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cp700Icon() As System.Drawing.Icon
            Get
                Dim obj As Object = Manager.GetObject("CP700_1", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property DeviceCommandInvalid() As String
            Get
                Return Manager.GetString("DEVICE_COMMAND_INVALID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceCommandUnknown() As String
            Get
                Return Manager.GetString("DEVICE_COMMAND_UNKOWN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceConnectTestFailed() As String
            Get
                Return Manager.GetString("DEVICE_CONNECT_TEST_NG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceConnectTestOk() As String
            Get
                Return Manager.GetString("DEVICE_CONNECT_TEST_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceConnectTestRetry() As String
            Get
                Return Manager.GetString("DEVICE_CONNECT_TEST_RETRY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceCommPortOpenError() As String
            Get
                Return Manager.GetString("DEVICE_ERROR_CommportOpen", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceGetStatusError() As String
            Get
                Return Manager.GetString("DEVICE_ERROR_GET_STATUS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceIoPort1To6Error() As String
            Get
                Return Manager.GetString("DEVICE_ERROR_IOPort1To6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceIoPort1To8Error() As String
            Get
                Return Manager.GetString("DEVICE_ERROR_IOPort1To8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceIoValue0To255Error() As String
            Get
                Return Manager.GetString("DEVICE_ERROR_IOValue0To255", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceNotAnkError() As String
            Get
                Return Manager.GetString("DEVICE_ERROR_NotANK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceReadParameterError() As String
            Get
                Return Manager.GetString("DEVICE_ERROR_READ_PARAMETER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceSaveParameterError() As String
            Get
                Return Manager.GetString("DEVICE_ERROR_SAVE_PARAMETER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceSerialPortClosedError() As String
            Get
                Return Manager.GetString("DEVICE_ERROR_SerialPortClosed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceSerialPortObjectError() As String
            Get
                Return Manager.GetString("DEVICE_ERROR_SerialPortObject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceValueGte0Error() As String
            Get
                Return Manager.GetString("DEVICE_ERROR_ValueGTE0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceValueGte1Error() As String
            Get
                Return Manager.GetString("DEVICE_ERROR_ValueGTE1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceNameLongCp310() As String
            Get
                Return Manager.GetString("DEVICE_NAME_LONG_CP310", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceNameLongCp500() As String
            Get
                Return Manager.GetString("DEVICE_NAME_LONG_CP500", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceParameter() As String
            Get
                Return Manager.GetString("DEVICE_PARAMETER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceReadParameter() As String
            Get
                Return Manager.GetString("DEVICE_READ_PARAMETER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceSaveParameter() As String
            Get
                Return Manager.GetString("DEVICE_SAVE_PARAMETER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceStatusBusy() As String
            Get
                Return Manager.GetString("DEVICE_STATUS_BUSY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceStatusInterlock() As String
            Get
                Return Manager.GetString("DEVICE_STATUS_INTERLOCK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DirtyDialogCaption() As String
            Get
                Return Manager.GetString("DIRTY_DIALOG_CAPTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DirtyDialogCaption1() As String
            Get
                Return Manager.GetString("DIRTY_DIALOG_CAPTION1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrorDialogCaption() As String
            Get
                Return Manager.GetString("ERROR_DIALOG_CAPTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FileEmpty() As String
            Get
                Return Manager.GetString("FILE_EMPTY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FileNotFound() As String
            Get
                Return Manager.GetString("FILE_NOT_FOUND", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FileOpen() As String
            Get
                Return Manager.GetString("FILE_OPEN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FileSave() As String
            Get
                Return Manager.GetString("FILE_SAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FileSaveNg() As String
            Get
                Return Manager.GetString("FILE_SAVE_NG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FileSaveOk() As String
            Get
                Return Manager.GetString("FILE_SAVE_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HomeIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("home", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property InputErrorBlank() As String
            Get
                Return Manager.GetString("INPUT_ERROR_Blanck", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InputErrorNotInList() As String
            Get
                Return Manager.GetString("INPUT_ERROR_InList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InputErrorNumeric() As String
            Get
                Return Manager.GetString("INPUT_ERROR_Numeric", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InputErrorNumericNot0() As String
            Get
                Return Manager.GetString("INPUT_ERROR_NumericNot0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InputErrorNumericOver0() As String
            Get
                Return Manager.GetString("INPUT_ERROR_NumericOver0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InputErrorPositiveNumber() As String
            Get
                Return Manager.GetString("INPUT_ERROR_PositiveNumber", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property L1SpeedImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("L1speed24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L2SpeedImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("L2speed24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L3SpeedImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("L3speed24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L4SpeedImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("L4speed24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LStepImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("Lstep24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MemswEmptyError() As String
            Get
                Return Manager.GetString("MEMSW_ERROR_EMPTY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MemswFileReadNg() As String
            Get
                Return Manager.GetString("MEMSW_FILE_READ_NG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MemswFileReadOk() As String
            Get
                Return Manager.GetString("MEMSW_FILE_READ_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MemswInitConfirm() As String
            Get
                Return Manager.GetString("MEMSW_INIT_CONFIRM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MemswInitializeNg() As String
            Get
                Return Manager.GetString("MEMSW_INITIALIZE_NG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MemswInitializeOk() As String
            Get
                Return Manager.GetString("MEMSW_INITIALIZE_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MemswInitializing() As String
            Get
                Return Manager.GetString("MEMSW_INITIALIZING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MemswReadNg() As String
            Get
                Return Manager.GetString("MEMSW_READ_NG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MemswReadOk() As String
            Get
                Return Manager.GetString("MEMSW_READ_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MemswReading() As String
            Get
                Return Manager.GetString("MEMSW_READING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MemswWriteNg() As String
            Get
                Return Manager.GetString("MEMSW_WRITE_NG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MemswWriteOk() As String
            Get
                Return Manager.GetString("MEMSW_WRITE_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MemswWriting() As String
            Get
                Return Manager.GetString("MEMSW_WRITING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PlanExcelResultNewDataBook() As String
            Get
                Return Manager.GetString("PLAN_ExcelResultNewDataBook", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PlanGridCurrentRowError() As String
            Get
                Return Manager.GetString("PLAN_GRID_ERROR_CURRENT_ROW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PlanGridGridObjectError() As String
            Get
                Return Manager.GetString("PLAN_GRID_ERROR_GRID_OBJECT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PlanGridPasteColumnCountError() As String
            Get
                Return Manager.GetString("PLAN_GRID_ERROR_PASTE_COLUMN_COUNT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PlanGridArcCenterRadiusError() As String
            Get
                Return Manager.GetString("PLAN_GRID_ERROR_円弧補間中心座標半径", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PlanGridArcCenterDriveAxisError() As String
            Get
                Return Manager.GetString("PLAN_GRID_ERROR_円弧補間中心座標駆動軸", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PlanGridArcAxisCountError() As String
            Get
                Return Manager.GetString("PLAN_GRID_ERROR_円弧補間軸数", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PlanGridJumpPrompt() As String
            Get
                Return Manager.GetString("PLAN_GRID_JUMP_PROMPT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramFileSizeError() As String
            Get
                Return Manager.GetString("PROGRAM_ERROR_FILESIZE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramFileFilter() As String
            Get
                Return Manager.GetString("PROGRAM_FILE_FILTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramFileReadNg() As String
            Get
                Return Manager.GetString("PROGRAM_FILE_READ_NG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramFileReadOk() As String
            Get
                Return Manager.GetString("PROGRAM_FILE_READ_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramFileReading() As String
            Get
                Return Manager.GetString("PROGRAM_FILE_READING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramReadCancel() As String
            Get
                Return Manager.GetString("PROGRAM_READ_CANCEL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramReadNg() As String
            Get
                Return Manager.GetString("PROGRAM_READ_NG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramReadOk() As String
            Get
                Return Manager.GetString("PROGRAM_READ_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramReading() As String
            Get
                Return Manager.GetString("PROGRAM_READING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramRunCancel() As String
            Get
                Return Manager.GetString("PROGRAM_RUN_CANCEL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramRunNg() As String
            Get
                Return Manager.GetString("PROGRAM_RUN_NG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramRunOk() As String
            Get
                Return Manager.GetString("PROGRAM_RUN_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramRunning() As String
            Get
                Return Manager.GetString("PROGRAM_RUNNING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramWriteCancel() As String
            Get
                Return Manager.GetString("PROGRAM_WRITE_CANCEL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramWriteNoDataError() As String
            Get
                Return Manager.GetString("PROGRAM_WRITE_ERROR_NODATA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramWriteNg() As String
            Get
                Return Manager.GetString("PROGRAM_WRITE_NG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramWriteOk() As String
            Get
                Return Manager.GetString("PROGRAM_WRITE_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramWriting() As String
            Get
                Return Manager.GetString("PROGRAM_WRITING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QuestionDialogCaption() As String
            Get
                Return Manager.GetString("QUESTION_DIALOG_CAPTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property R1SpeedImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("r1speed24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property R2SpeedImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("r2speed24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property R3SpeedImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("r3speed24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property R4SpeedImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("r4speed24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RStepImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("Rstep24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SettingImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("setting24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StcAxis() As String
            Get
                Return Manager.GetString("STC_AXIS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcAxisName() As String
            Get
                Return Manager.GetString("STC_AXISNAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcBusy() As String
            Get
                Return Manager.GetString("STC_BUSY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcBusyRetry() As String
            Get
                Return Manager.GetString("STC_BUSY_RETRY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcDirNormal() As String
            Get
                Return Manager.GetString("STC_DIR_NORAML", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcDirReverse() As String
            Get
                Return Manager.GetString("STC_DIR_REVERSE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcDriveRate() As String
            Get
                Return Manager.GetString("STC_DRIVE_RATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcDriveSpeed() As String
            Get
                Return Manager.GetString("STC_DRIVE_SPEED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcDriveSpeedMax() As String
            Get
                Return Manager.GetString("STC_DRIVE_SPEED_MAX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcDriveSpeedMin() As String
            Get
                Return Manager.GetString("STC_DRIVE_SPEED_MIN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcAxisNameUsedError() As String
            Get
                Return Manager.GetString("STC_ERROR_AXISNAME_USED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcAxisNumberError() As String
            Get
                Return Manager.GetString("STC_ERROR_AxisNumber", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcDriveSpeedRangeError() As String
            Get
                Return Manager.GetString("STC_ERROR_DriveSpeedSvsF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcInterlockedError() As String
            Get
                Return Manager.GetString("STC_ERROR_INTERLOCKED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcLinearDriveAxesCountError() As String
            Get
                Return Manager.GetString("STC_ERROR_LinearDriveAxesCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcLinearDriveNeed2AxesError() As String
            Get
                Return Manager.GetString("STC_ERROR_LinearDriveNeed2Axes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcInterlock() As String
            Get
                Return Manager.GetString("STC_INTERLOCK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcIoWait() As String
            Get
                Return Manager.GetString("STC_IOWait", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcIoWaitAnd() As String
            Get
                Return Manager.GetString("STC_IOWaitAND", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcIoWaitOr() As String
            Get
                Return Manager.GetString("STC_IOWaitOR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcMsgDontPowerOff() As String
            Get
                Return Manager.GetString("STC_MSG_DONT_POWEROFF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcMsgInterpolationLimit() As String
            Get
                Return Manager.GetString("STC_MSG_Interpolation_LIMIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcMsgReboot() As String
            Get
                Return Manager.GetString("STC_MSG_REBOOT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcMsgSendCancel() As String
            Get
                Return Manager.GetString("STC_MSG_SEND_CANCEL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcMsgSendCancelTimeout() As String
            Get
                Return Manager.GetString("STC_MSG_SEND_CANCEL_TIMEOUT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcOriginDir() As String
            Get
                Return Manager.GetString("STC_ORIGIN_DIR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcProgramTextArea() As String
            Get
                Return Manager.GetString("STC_PROGRAM_TEXT_AREA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcResolution() As String
            Get
                Return Manager.GetString("STC_RESOLUTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcStageFree() As String
            Get
                Return Manager.GetString("STC_STAGE_FREE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcStatusProgramSend() As String
            Get
                Return Manager.GetString("STC_STATUS_PROGRAM_SEND", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcStatusProgramUpdate() As String
            Get
                Return Manager.GetString("STC_STATUS_PROGRAM_UPDATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcStepperPulse() As String
            Get
                Return Manager.GetString("STC_STEPPERPULSE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StcUnit() As String
            Get
                Return Manager.GetString("STC_UNIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StopImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("stop24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StopSmallImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("STOP小", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SystemConfigFileFilter() As String
            Get
                Return Manager.GetString("SYSTEM_CONFIG_FILE_FILTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SystemConfigFileOpen() As String
            Get
                Return Manager.GetString("SYSTEM_CONFIG_FILE_OPEN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SystemConfigFileSave() As String
            Get
                Return Manager.GetString("SYSTEM_CONFIG_FILE_SAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SystemConfigFileSelect() As String
            Get
                Return Manager.GetString("SYSTEM_CONFIG_FILE_SELECT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SystemConfigFileNameError() As String
            Get
                Return Manager.GetString("SYSTEM_ERROR_CONFIG_FILE_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SystemConfigFileNotFoundError() As String
            Get
                Return Manager.GetString("SYSTEM_ERROR_CONFIG_FILE_NOTFOUND", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SystemUnknownFileFormatError() As String
            Get
                Return Manager.GetString("SYSTEM_ERROR_UNKNOWN_FILEFORMAT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SystemSettingsIsDirty() As String
            Get
                Return Manager.GetString("SYSTEM_SettingsIsDirty", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ZeroImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("zero", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OriginReturnZeroImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("原点復帰０", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OriginReturnHImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Manager.GetObject("原点復帰H", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
