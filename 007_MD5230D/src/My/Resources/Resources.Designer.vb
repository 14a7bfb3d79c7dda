Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MD5230D.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public ReadOnly Property ConditionBule() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ConditionBule", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property ConditionGray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ConditionGray", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property ConditionRed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ConditionRed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property ConfirmSaveData() As String
            Get
                Return ResourceManager.GetString("ConfirmSaveData", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Down", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Down2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Down2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property EndCommandLastRow() As String
            Get
                Return ResourceManager.GetString("EndCommandLastRow", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property EndInSubLabel() As String
            Get
                Return ResourceManager.GetString("EndInSubLabel", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorComAlarm() As String
            Get
                Return ResourceManager.GetString("ErrorComAlarm", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorComEmg() As String
            Get
                Return ResourceManager.GetString("ErrorComEmg", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorComHardLimitMinus() As String
            Get
                Return ResourceManager.GetString("ErrorComHardLimitMinus", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorComHardLimitPlus() As String
            Get
                Return ResourceManager.GetString("ErrorComHardLimitPlus", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorComHome() As String
            Get
                Return ResourceManager.GetString("ErrorComHome", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorComProgram() As String
            Get
                Return ResourceManager.GetString("ErrorComProgram", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorComSoftLimitMinus() As String
            Get
                Return ResourceManager.GetString("ErrorComSoftLimitMinus", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorComSoftLimitPlus() As String
            Get
                Return ResourceManager.GetString("ErrorComSoftLimitPlus", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorPortFrame() As String
            Get
                Return ResourceManager.GetString("ErrorPortFrame", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorPortOverrun() As String
            Get
                Return ResourceManager.GetString("ErrorPortOverrun", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorPortRXOver() As String
            Get
                Return ResourceManager.GetString("ErrorPortRXOver", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorPortRXParity() As String
            Get
                Return ResourceManager.GetString("ErrorPortRXParity", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorPortTXFull() As String
            Get
                Return ResourceManager.GetString("ErrorPortTXFull", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorReceiveTimeOut() As String
            Get
                Return ResourceManager.GetString("ErrorReceiveTimeOut", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorRes() As String
            Get
                Return ResourceManager.GetString("ErrorRes", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResAck() As String
            Get
                Return ResourceManager.GetString("ErrorResAck", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResCommand() As String
            Get
                Return ResourceManager.GetString("ErrorResCommand", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEDrive() As String
            Get
                Return ResourceManager.GetString("ErrorResEDrive", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEDriveStop() As String
            Get
                Return ResourceManager.GetString("ErrorResEDriveStop", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEEepRead() As String
            Get
                Return ResourceManager.GetString("ErrorResEEepRead", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEEepWrite() As String
            Get
                Return ResourceManager.GetString("ErrorResEEepWrite", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEepRomRead() As String
            Get
                Return ResourceManager.GetString("ErrorResEepRomRead", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEepRomWrite() As String
            Get
                Return ResourceManager.GetString("ErrorResEepRomWrite", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEFirm() As String
            Get
                Return ResourceManager.GetString("ErrorResEFirm", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEHomeStep1Limit() As String
            Get
                Return ResourceManager.GetString("ErrorResEHomeStep1Limit", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEHomeStep2Limit() As String
            Get
                Return ResourceManager.GetString("ErrorResEHomeStep2Limit", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEHomeStep3Limit() As String
            Get
                Return ResourceManager.GetString("ErrorResEHomeStep3Limit", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEIjpPort() As String
            Get
                Return ResourceManager.GetString("ErrorResEIjpPort", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEJumpLabel() As String
            Get
                Return ResourceManager.GetString("ErrorResEJumpLabel", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEParam() As String
            Get
                Return ResourceManager.GetString("ErrorResEParam", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEPjpDriveStop() As String
            Get
                Return ResourceManager.GetString("ErrorResEPjpDriveStop", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEPrgmNg() As String
            Get
                Return ResourceManager.GetString("ErrorResEPrgmNg", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEPrgmOk() As String
            Get
                Return ResourceManager.GetString("ErrorResEPrgmOk", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResERunStop() As String
            Get
                Return ResourceManager.GetString("ErrorResERunStop", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResESpdScurve() As String
            Get
                Return ResourceManager.GetString("ErrorResESpdScurve", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEStepOut() As String
            Get
                Return ResourceManager.GetString("ErrorResEStepOut", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEStopMotor() As String
            Get
                Return ResourceManager.GetString("ErrorResEStopMotor", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEStopSignalDriveStop() As String
            Get
                Return ResourceManager.GetString("ErrorResEStopSignalDriveStop", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResETiered() As String
            Get
                Return ResourceManager.GetString("ErrorResETiered", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResETimeOut() As String
            Get
                Return ResourceManager.GetString("ErrorResETimeOut", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEWtePassed() As String
            Get
                Return ResourceManager.GetString("ErrorResEWtePassed", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResEWtpDriveStop() As String
            Get
                Return ResourceManager.GetString("ErrorResEWtpDriveStop", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResMotorFreeNG() As String
            Get
                Return ResourceManager.GetString("ErrorResMotorFreeNG", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResNoPrgm() As String
            Get
                Return ResourceManager.GetString("ErrorResNoPrgm", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResParam() As String
            Get
                Return ResourceManager.GetString("ErrorResParam", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResPrgmRun() As String
            Get
                Return ResourceManager.GetString("ErrorResPrgmRun", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResPrgmStop() As String
            Get
                Return ResourceManager.GetString("ErrorResPrgmStop", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResRefuse() As String
            Get
                Return ResourceManager.GetString("ErrorResRefuse", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResRun() As String
            Get
                Return ResourceManager.GetString("ErrorResRun", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResRunWait() As String
            Get
                Return ResourceManager.GetString("ErrorResRunWait", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResSCurve() As String
            Get
                Return ResourceManager.GetString("ErrorResSCurve", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResStepOutError() As String
            Get
                Return ResourceManager.GetString("ErrorResStepOutError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResStop() As String
            Get
                Return ResourceManager.GetString("ErrorResStop", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorResStopSignal() As String
            Get
                Return ResourceManager.GetString("ErrorResStopSignal", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ErrorSendTimeOut() As String
            Get
                Return ResourceManager.GetString("ErrorSendTimeOut", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Finish() As String
            Get
                Return ResourceManager.GetString("Finish", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property FirstRowNoLabelError() As String
            Get
                Return ResourceManager.GetString("FirstRowNoLabelError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property icon_2y_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icon_2y_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property icon_2y_64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icon_2y_64", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property InputCommandError() As String
            Get
                Return ResourceManager.GetString("InputCommandError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property InputDirectionError() As String
            Get
                Return ResourceManager.GetString("InputDirectionError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property InputMandatoryStringError() As String
            Get
                Return ResourceManager.GetString("InputMandatoryStringError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property InputNumericError() As String
            Get
                Return ResourceManager.GetString("InputNumericError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property InputParameterError() As String
            Get
                Return ResourceManager.GetString("InputParameterError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property InputRangeError() As String
            Get
                Return ResourceManager.GetString("InputRangeError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property InputRangeError2() As String
            Get
                Return ResourceManager.GetString("InputRangeError2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property InputSelectItem() As String
            Get
                Return ResourceManager.GetString("InputSelectItem", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property JLabelInputError() As String
            Get
                Return ResourceManager.GetString("JLabelInputError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property JmpCommandLabel() As String
            Get
                Return ResourceManager.GetString("JmpCommandLabel", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property JogLeft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("JogLeft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property JogLower() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("JogLower", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property JogLowerLeft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("JogLowerLeft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property JogLowerRight() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("JogLowerRight", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property JogRight() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("JogRight", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property JogScale2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("JogScale2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property JogUpper() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("JogUpper", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property JogUpperLeft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("JogUpperLeft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property JogUpperRight() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("JogUpperRight", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property L01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L01", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property LabelDuplicate() As String
            Get
                Return ResourceManager.GetString("LabelDuplicate", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Left", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property NoChangedUnitDrive() As String
            Get
                Return ResourceManager.GetString("NoChangedUnitDrive", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NoEndCommand() As String
            Get
                Return ResourceManager.GetString("NoEndCommand", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NoJmpLabel() As String
            Get
                Return ResourceManager.GetString("NoJmpLabel", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NoJmpLabelInMyLabel() As String
            Get
                Return ResourceManager.GetString("NoJmpLabelInMyLabel", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NoPrgmCommand() As String
            Get
                Return ResourceManager.GetString("NoPrgmCommand", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NoPrgmLabel() As String
            Get
                Return ResourceManager.GetString("NoPrgmLabel", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NoProgramEdit() As String
            Get
                Return ResourceManager.GetString("NoProgramEdit", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NoReceiveResponse() As String
            Get
                Return ResourceManager.GetString("NoReceiveResponse", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NoRetInSubLabel() As String
            Get
                Return ResourceManager.GetString("NoRetInSubLabel", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NoSendResponse() As String
            Get
                Return ResourceManager.GetString("NoSendResponse", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NoSubExecute() As String
            Get
                Return ResourceManager.GetString("NoSubExecute", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NoSubLabel() As String
            Get
                Return ResourceManager.GetString("NoSubLabel", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ParameterGetError() As String
            Get
                Return ResourceManager.GetString("ParameterGetError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ParameterSetError() As String
            Get
                Return ResourceManager.GetString("ParameterSetError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property PLabelInputError() As String
            Get
                Return ResourceManager.GetString("PLabelInputError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Program() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Program", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property ProgramExecution() As String
            Get
                Return ResourceManager.GetString("ProgramExecution", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ProgramGetError() As String
            Get
                Return ResourceManager.GetString("ProgramGetError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ProgramPause() As String
            Get
                Return ResourceManager.GetString("ProgramPause", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ProgramSetError() As String
            Get
                Return ResourceManager.GetString("ProgramSetError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ProgramStop() As String
            Get
                Return ResourceManager.GetString("ProgramStop", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ProgramXAxis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ProgramXAxis", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property ProgramYAxis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ProgramYAxis", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property R01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R01", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property RepLevelError() As String
            Get
                Return ResourceManager.GetString("RepLevelError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property RepRedCount() As String
            Get
                Return ResourceManager.GetString("RepRedCount", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Right", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property RoundNumber() As String
            Get
                Return ResourceManager.GetString("RoundNumber", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SelectAxis() As String
            Get
                Return ResourceManager.GetString("SelectAxis", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SLabelInputError() As String
            Get
                Return ResourceManager.GetString("SLabelInputError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SmallDecelTime() As String
            Get
                Return ResourceManager.GetString("SmallDecelTime", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SpdConstant() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpdConstant", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SpdConstant_Jpn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpdConstant_Jpn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SpdCurve1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpdCurve1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SpdCurve1_Jpn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpdCurve1_Jpn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SpdCurve2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpdCurve2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SpdCurve2_Jpn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpdCurve2_Jpn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SpdTrapezoid1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpdTrapezoid1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SpdTrapezoid1_Jpn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpdTrapezoid1_Jpn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SpdTrapezoid2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpdTrapezoid2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SpdTrapezoid2_Jpn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpdTrapezoid2_Jpn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SpdTrapezoid3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpdTrapezoid3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SpdTrapezoid3_Jpn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpdTrapezoid3_Jpn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SplitPulse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SplitPulse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SplitPulse_Jpn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SplitPulse_Jpn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property SubCommandLabel() As String
            Get
                Return ResourceManager.GetString("SubCommandLabel", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SubLevelError() As String
            Get
                Return ResourceManager.GetString("SubLevelError", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Up", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
