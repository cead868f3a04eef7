Option Strict Off
Option Explicit On


''' <summary>
''' Fields are instance members typed As Object, not Shared or Const, so each New Common gets its
''' own copy and any caller can overwrite one. Under Option Strict Off they are joined into strings
''' through late binding.
''' </summary>
Public Class Common
    Public CmdIdentify As Object = "I" '// I command used to identify any gage
    Public CmdGetPressure As Object = "C" '// C command used to get pressure from the gage
    Public CmdGetTemperature As Object = "C2" '// C2 command used to get temperature from the gage
    Public CmdCGetPressTemp As Object = "C7" '// C7 command used to get pressure and temperature from the gage
    Public CmdCPCBTemp As Object = "C5" '// C5 command used to get temperature from printed cicuit board sensor
    '// CSIM Conductivity Command
    Public CmdCGetConductivity As Object = "C8" '// C8 command used to get Conductivity from the gage
    Public CmdMGetPressTemp As Object = "M7" '// M7 command used to get pressure and temperature from the gage
    '// Mark X Conductivity Command
    Public CmdScaleFactor As Object = "M3" '// M3 command used to get scale factors from the gage
    Public CmdMPCBTemp As Object = "M5" '// M5 command used to get temperature from printed circuit board sensor
    Public CmdMGetConductivity As Object = "M8" '// M8 command used to get conductivity set values from gage
    Public CmdMGetConductProbTemp As Object = "M9" '// M9 command used to get conductivity and probe temperature from gage

    ''' <summary>
    ''' Reads use an XR prefix and writes use XW, as in XRBA/XWBA, XRMW/XWMW, XRDT/XWDT, XRSL/XWSL
    ''' and XRTS/XWTS.
    ''' </summary>
    Public CmdGetBattStatus As Object = "XRBA" '// XRBA command used to get battery status data from Gage
    Public CmdGetMemStatus As Object = "XRMW" '// XRMW command used to get memory wrap status from Gage

    '--------- Setting the unknown address of the gage ---------//
    Public CmdUnknownAddr As Object = "?" '// ? command used to set the unknown address to the gage
    Public CmdChangeAddr As Object = "A" '//A command used to change the address of an unknown gage

    '------------- Logger interface - Upgrade 4 ----------//
    Public CmdReadDateTime As Object = "XRDT" '//Read Date and Time command
    ''' <summary>
    ''' The second character is the digit zero, not the letter O.
    ''' </summary>
    Public CmdReadData As Object = "D0" '   //Read Data for Pressure
    Public CmdGetTOC As Object = "M4"

    ''' <summary>
    ''' This differs from CmdUnlock, which is a bare "U". Callers get different text depending on
    ''' which field they use.
    ''' </summary>
    Public CmdUnlockTransducer As Object = "U OPEN"
    ''' <summary>
    ''' This differs from CmdSlopeCoeffChangeToPlus only in the sign before 1.0.
    ''' </summary>
    Public CmdSlopeCoeffChange As Object = "XC+0-1.0"
    Public CmdSlopeCoeffChangeToPlus As Object = "XC+0+1.0"
    ''' <summary>
    ''' CmdLock holds the same "L" in a separate field, so changing one does not change the other.
    ''' </summary>
    Public CmdLockTransducer As Object = "L"

    Public CmdWriteDateTime As Object = "XWDT" '// XWDT command used to Write date and time to the gage
    ''' <summary>
    ''' XWTD erases gage memory and differs by one letter from XRTD, which reads logged scans. Check
    ''' that letter before editing either one.
    ''' </summary>
    Public CmdEraseMemory As Object = "XWTD" '// XWTD Command used to erase the memory of the gage

    Public CmdLevelUnit As Object = "XUP" '// XUP command used to set pressure unit at runtime
    Public CmdTempUnit As Object = "XUT" '// XUT command used to set temperature unit at runtime
    Public CmdSetCondUnit As Object = "XUC" '// XUC command used to set conductivity unit at runtime
    Public CmdSetBattStatus As Object = "XWBA"
    Public CmdGetCondUnit As Object = "XRUC"

    Public CmdSetCondRange As Object = "XCR" '// XCR command used to set conductivity ranges
    Public CmdGetCondRange As Object = "XRCR" '// XRCR command used to get conductivity ranges
    Public CmdSetCondTempCompensation As Object = "XTC" '// Command to set CSIM temp compensation type
    Public CmdGetCompensationValue As Object = "XRTC" '// Command to get CSIM temp compensation type

    Public CmdWriteTest As Object = "XWTS"
    Public CmdWriteTestNameKey As Object = "+NAME"
    Public CmdWriteBDTKey As Object = "+BDT"
    Public CmdWriteEDTKey As Object = "+EDT"
    Public CmdWriteMeasmtKey As Object = "+MEAS"
    Public CmdWriteSCANMethodKey As Object = "+SCAM"
    Public CmdWriteSCANPeriodKey As Object = "+PERS"
    Public CmdWriteAvgsKey As Object = "+AVGS"
    Public CmdWriteDELPKey As Object = "+DELP"
    Public CmdWriteDELTKey As Object = "+DELT"
    Public CmdWriteDEFMKey As Object = "+DEFM"
    Public CmdWriteBRDLogKey As Object = "+BRDLOG"
    Public CmdWriteWRNALMKey As Object = "+WRNALM"
    Public CmdWritePERWBKey As Object = "+PERWB"
    Public CmdWriteWARNLOKey As Object = "+WARNLO"
    Public CmdWriteWARNHIKey As Object = "+WARNHI"
    Public CmdWriteALRMLOKey As Object = "+ALRMLO"
    Public CmdWriteALRMHIKey As Object = "+ALRMHI"
    Public CmdWriteNEXTKey As Object = "+NEXT"

    Public CmdEnableTest As Object = "XETA"
    Public CmdDisableTest As Object = "XDTA"
    Public CmdReadTest As Object = "XRTS"
    ''' <summary>
    ''' Read keys end in "=", like +SCNS= below. The +NAME style write keys do not.
    ''' </summary>
    Public CmdReadSTKey As Object = "+ST="
    ''' <summary>
    ''' "XRTD" is a prefix of "XRTDB", so a StartsWith test for XRTD also matches the binary read.
    ''' </summary>
    Public CmdReadLoggedScanKey As Object = "XRTD" '// +SCNS= key used along with XRTD to read logged values
    Public CmdReadBinaryLoggedScanKey As Object = "XRTDB" '// +SCNS= key used along with XRTDB to read logged values
    Public CmdReadTotalScanKey As Object = "+SCNS="
    Public CmdWriteMemoryWrap As Object = "XWMW" '// XWMW command to set or reset memory wrap status

    Public CmdSetBaudRate As Object = "XWB" '//XWB command to set baud rate of Gage
    Public CmdFieldAdjust As Object = "XS" '   //XS command to field adjust pressure
    Public CmdFieldOffset As Object = "XE" '   //XE command to field offset pressure

    Public CmdReadSleepMode As Object = "XRSL" '--Read current sleep mode of the gage
    Public CmdReadPartNo As Object = "XRPN" '--Read the part no of the transducer
    Public CmdWriteSleepMode As Object = "XWSL" '--Write the sleep mode to the gage
    Public CmdWriteUserUnit As Object = "XUU" '--command to write the user unit to the gage
    Public CmdBootLoader As Object = "XRBL" '--command to check the boot status of the gage
    Public CmdUnlock As Object = "U" '// "U" command used to unlock the transducer of the gage
    Public CmdLock As Object = "L" '// "L" command used to lock the transducer of the gage

    Public CmdSetLocGravity As Object = "XLG" '// XLG command is used to set the location of gravity to the Minix gage
    Public CmdGetLocGravity As Object = "XRLG" '// XRLG command is used to get the location of gravity from Minix gage

    ''''''' some commands for  ( SOLUTION CALIBRATION INTERFACE)
    Public CmdSolutionCalib As Object = "XSW"
    Public CmdConductivityCalLogNo As Object = "XRSWL"
    ''''''''''''''''''''''''''''''''''''''''

    Public EndOfCmd As Object = "!" '// Added Character used to Determine End of Command Code sent to Gage
End Class
