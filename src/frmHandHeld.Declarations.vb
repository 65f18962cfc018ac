' Holds the shared state for a form that works with pyrometer devices over a serial port, keeps
' their readings and settings in per-item collections, and feeds graph data into ZedGraph point
' lists. The port, command strings, flags and collections are instance fields used by the rest of
' the partial class. Field initializers create all of them before the constructor body runs
' InitializeComponent. Public members can also be read or set from outside the form. Dispose
' releases the designer's component container and then always passes control to the base form.
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.IO
Imports XPPanel     ''added
Imports ZedGraph    ''added
Imports System.Drawing.Drawing2D 'added
Imports System.Drawing.Printing   'added
Imports System.Data.OleDb

Partial Public Class frmHandHeld
    Inherits System.Windows.Forms.Form

#Region "Public and Private variable deceleration"
    Private OfflineUnit As String = ""    ' added
    Private pyrorange1 As String = ""
    Private pyrorange2 As String = ""
    Private pyrorange3 As String = ""
    Private RecordFileHeading_Dev1 As String = ""
    Private RecordFileHeading_Dev2 As String = ""
    Private RecordFileHeading_Dev3 As String = ""
    Private Flag_SetScaleToDefault As Boolean = True  'used at the starting of data logging
    Private AnalogControlPreviousValue As String = ""
    Private CommModeControlPreviousValue As String = ""
    Private FlagOldPyrometer As Boolean = False
    Private ApplicationPath As String = ""
    Private EL50 As String = "EL50"
    Private EL501 As String = "EL-50"
    Private EL502 As String = "E-L50"

    ''' <summary>
    ''' The online and offline graphs each get their own Celsius and Fahrenheit axis titles, so
    ''' changing one graph's wording does not change the other's, even though the texts are
    ''' identical today.
    ''' </summary>
    Private Zg1_GraphYTile_C As String = "Temperature/°C"
    Private Offline_GraphYTile_C As String = "Temperature/°C"
    Private Zg1_GraphYTile_F As String = "Temperature/°F"
    Private Offline_GraphYTile_F As String = "Temperature/°F"
    Private FlagWorkCompleted As Boolean = False  'to eliminate double popup during file open.
    ''' <summary>
    ''' Declared with Dim at class level, which in a class gives Private access like the Private
    ''' fields around it.
    ''' </summary>
    Dim readTempArray As New ArrayList
    Dim readTempArrayGraph As New ArrayList
    Dim Filename As String = ""
    ''' <summary>
    ''' Default table name held next to the file name for the OleDb data access imported above.
    ''' </summary>
    Dim tablename As String = "table1"
    Private zg1_list1 As New PointPairList
    Private Offline_que As New Queue(Of String)
    ''' <summary>
    ''' Each name in a comma list with As New gets its own List instance, so these eight lists never
    ''' share contents.
    ''' </summary>
    Private EventRecords As New List(Of String), AllEventRecords As New List(Of String), list2 As New List(Of String), list3 As New List(Of String)
    Private list4 As New List(Of String), list5 As New List(Of String), list6 As New List(Of String), list7 As New List(Of String)

    Private OffLineFile As String = ""
    Private TotalDevicesName As New ArrayList
    Public FullRowArray As New ArrayList

    'Offline graph
    Private Dev1_Temp_Array As New ArrayList
    Private Dev1_Time_Array As New ArrayList
    Private Dev1_Emiss_Array As New ArrayList

    Private Dev2_Temp_Array As New ArrayList
    Private Dev2_Time_Array As New ArrayList
    Private Dev2_Emiss_Array As New ArrayList

    Private ChMin_Array As New ArrayList
    Private ChMax_Array As New ArrayList

    Dim myPlayer As New System.Media.SoundPlayer  ' Added
    Private FlagOver As Boolean = False       ' added
    Public PrintChNo1 As String = ""    ' added
    Public CurrentDevName As String = ""    'added

#End Region

#Region "Public Variables"
    Public Flag_Process As Boolean = False 'Public variable is used to identify the work
    Public FlagStopProcess As Boolean = False
    Public flag_RecordEmissivity As Boolean = False  ' added
    Public Flag_Read As Boolean = False
    Public Flag_Write_Response As Boolean = False
    Public Flag_Write_tCL As Boolean = False
    Public Flag_Write_TAMin As Boolean = False

    Public Flag_Write_TAMax As Boolean = False
    Public Flag_Write_SensorType As Boolean = False
    Public Flag_Write_WD As Boolean = False
    Public Flag_Write_SwitchOffLevel As Boolean = False
    Public Flag_Write_Emissivity As Boolean = False

    Public Flag_Write_Min_Bright As Boolean = False
    Public Flag_Write_Unit As Boolean = False
    Public Flag_Write_Sigma As Boolean = False
    Public Flag_Write_MovAvg As Boolean = False

    Public Flag_Write_DeviceName As Boolean = False
    Public Flag_Write_AnalogRange As Boolean = False
    Public flag_Write_CommMode As Boolean = False 'added modbus
    Public Flag_Show_Graph As Boolean = False
    Public FlagCloseEventFire As Boolean = False


    ''' <summary>
    ''' Starts at 10000 and is public, so code outside the form can change it.
    ''' </summary>
    Public DataLogLimit As Integer = 10000      ' added  
    ''' <summary>
    ''' Int64 so a long-running count cannot overflow the way a 32-bit Integer could, and it starts
    ''' at 1 rather than 0.
    ''' </summary>
    Public TotRecords As Int64 = 1 ' added  

    ''' <summary>
    ''' Five separate public lists, one per numbered device slot, each created empty with the form.
    ''' </summary>
    Public GlobalTemperature_Array_Dev1 As New ArrayList()
    Public GlobalTemperature_Array_Dev2 As New ArrayList()
    Public GlobalTemperature_Array_Dev3 As New ArrayList()
    Public GlobalTemperature_Array_Dev4 As New ArrayList()
    Public GlobalTemperature_Array_Dev5 As New ArrayList()

    Private tickStart As Integer = 0
#End Region
#Region "Private Variables"
    Private RecdValWoHex As Boolean = False
    Private ReadSixByte As Boolean = False
    Private ReadTenBytes As Boolean = False
    Dim start As Integer = 6  'for Read command
    Dim INCRT As Integer = 4
    ''' <summary>
    ''' In Visual Basic a bound of 1 gives two elements, indexes 0 and 1, so each of these arrays
    ''' holds exactly two slots.
    ''' </summary>
    Dim StatusbarArray(1), SrNoArray(1) As Object
    ''' <summary>
    ''' Upper bounds, not sizes: errorscodes has 8 entries (0 to 7), portexcp 5 (0 to 4) and
    ''' Statuscodes 20 (0 to 19), so an index of 8, 5 or 20 throws IndexOutOfRangeException.
    ''' </summary>
    Dim errorscodes(7) As String
    Dim portexcp(4) As String
    Dim Statuscodes(19) As String
    Dim PyroTemp As String = "" 'These variable are used for storing Object Temperature
    Dim PyroTemp1 As String = ""
    Dim PyroHeadTemp As String = "" 'used for storing head temperature
    Dim PyroInternalTemp As String = "" 'used for storing Pyro internal temperature
    'These variables are used for storing arrays containing the real time data from serial port connection
    Dim FBghtArray(1), SBghtArray(1), IntTempArray(1), Objectarrays(1), DevList_Arrays(1), Temp_ObjArray(1), AnalogArray(1), T_Min_MaxArray(1)
    Dim TA_MinArray(1), TA_MaxArray(1), TBr_MinArray(1), TauArray(1), SigmaArray(1), AllowedDiffArray(1), LineAddArray(1), UnitArray(1), MovAvgArray(1) 'Added Line address 01 May 2013
    Dim BBDedArray(1), ClrFlagArray(1), tCLArray(1), tCLArray1(1), tCLArray2(1), tCLArray3(1), tCLArray4(1), tCLArray5(1), tCLArray6(1), PeakArray(1), PTotSamplesArray(1), PAvgNoArray(1), PDelayNoArray(1)
    Dim PSTypeArray(1), PHoldValueArray(1), EmissArray(1), EmissSlopeArray(1), CalEmissArray(1), lblEmissArray(1), Lamda1Array(1), Lamda2Array(1), Coeff1Array(1), Coeff2Array(1)
    Dim ModelArray(1), DevNameArray(1), WDArray(1), WDArray2(1), SpotSizeArray(1), SpotSizeArray2(1), ApartureArray(1), LaserArray(1), OutputArray1(1), CommTypeArray(1)
    Dim SWVerArray(1), SensTypeArray(1), SerialNoArray(1)
    Private SensorTypeSwitch As New ArrayList
    Dim BlockName As Object = ""
    ''' <summary>
    ''' Red, green and blue components in the 0 to 255 range, one triple per colour.
    ''' </summary>
    Dim color1() As Integer = {212, 231, 237}
    Dim color2() As Integer = {68, 114, 148}
    Dim color3() As Integer = {143, 188, 219}
    Dim color4() As Integer = {212, 231, 237}
    ''' <summary>
    ''' These are copied from the colour arrays while the fields initialize, which works only
    ''' because color1 to color3 are declared above, since field initializers run in textual order.
    ''' Moving this line above the arrays would index an array that is still Nothing and throw.
    ''' </summary>
    Private FirstClr1 As Integer = color1(0), FirstClr2 As Integer = color1(1), FirstClr3 As Integer = color1(2), SecondClr1 As Integer = color2(0), SecondClr2 As Integer = color2(1), SecondClr3 As Integer = color2(2), ThirdClr1 As Integer = color3(0), ThirdClr2 As Integer = color3(1), ThirdClr3 As Integer = color3(2)
    ''' <summary>
    ''' WithEvents allows Handles clauses on the port's events. The port starts on Com1 at 19200
    ''' baud with no parity, 8 data bits and one stop bit, and is not opened here.
    ''' </summary>
    Private WithEvents ComPort As New SerialPort("Com1", 19200, Parity.None, 8, StopBits.One)
    Private PortExpCd As Integer = 0     ' added
    ''' <summary>
    ''' All four messages hold identical text.
    ''' </summary>
    Private PortExpCd_1 As String = "Could not open the COM port.  Most likely it is already in use, has been removed, or is unavailable."
    Private PortExpCd_2 As String = "Could not open the COM port.  Most likely it is already in use, has been removed, or is unavailable."
    Private PortExpCd_3 As String = "Could not open the COM port.  Most likely it is already in use, has been removed, or is unavailable."
    Private PortExpCd_4 As String = "Could not open the COM port.  Most likely it is already in use, has been removed, or is unavailable."


    Private MsgLowEnergy As String = "Too Low Energy!"
    Private MsgErr As String = "Err"
    Private keepLoopAlive As Boolean = True
    ''' <summary>
    ''' A separate copy of the baud rate, so changing this field does not change ComPort.BaudRate by
    ''' itself.
    ''' </summary>
    Private BaudRate As Integer = 19200
    Private DeviceAdd As String = "01"
    Private Flag_Already_Connected As Boolean = False
    Private Dev_Connected As Boolean = False
    Private Dev1_Connected As Boolean = False
    Private Dev2_Connected As Boolean = False
    Private Dev3_Connected As Boolean = False
    Private startflag As Boolean = False         'added
    Private BW1_start As Boolean = False         'added
    Private BW1_ExportExcel As Boolean = False   'added
    ''' <summary>
    ''' As New applies to every name in the list, so each of these ArrayLists is a distinct empty
    ''' instance.
    ''' </summary>
    Private Pyrometer_AnalogType, Pyrometer_AnalogType1, Pyrometer_CommMode, Pyrometer_TCL, Pyrometer_TCL_Blank As New ArrayList
    Private PyrometerSSensor, PyrometerTwoClrSensor, PyrometerThermopileSensor As New ArrayList
    Private AddressArrayList As New ArrayList
    Private ConnectedAddArrayList As New ArrayList
#End Region

#Region "Deceleration of Arrays"
    Private Model_Array, SerialNo_Array, SWVer_Array, NoOfEvents_Array, SClr_Tau_Array, TClr_Tau_Array, Therm_Tau_Array, Data_Array As New ArrayList
    Private LineAdd_Array, BBDed_Array, MovAvg_Array, Unit_Array, ClrFlag_Array, Emiss_Array, EmissSlope_Array, SensType_Array As New ArrayList
    Private Temp_Array, FBght_Array, SBght_Array, IntTemp_Array, T_Max_Array, T_Min_Array As New ArrayList
    Private TA_Min_Array, TA_Max_Array, TBr_Min_Array, Tau_Array, Sigma_Array, AllowedDiff_Array As New ArrayList
    Private tCL_Array, tcl_Array_PyroValue, Peak_Array, PTotSamples_Array, PAvgNo_Array, PDelayNo_Array As New ArrayList
    Private PSType_Array, PHoldValue_Array, Lamda1_Array, Lamda2_Array, Coeff1_Array, Coeff2_Array As New ArrayList
    Private Laser_Array, Output_Array, CommType_Array, WD_Array, DevName_Array, SpotSize_Array As New ArrayList
    Private deg As String = "°"
    Private Unit_C As String = "C"
    Private Unit_F As String = "F"
    Private SingleClr As String = "Single Color"
    Private TwoClr As String = "Two Color"
    Private Thermopile As String = "Thermopile"
    Private Items As String = "01"

    ''' <summary>
    ''' Full read commands start with RD and name their segment as two hex digits. The items below
    ''' without RD carry only the segment and item digits; for example 1E is segment 30, 0F is 15
    ''' and 1D is 29.
    ''' </summary>
    Private cmd_ReadSrNo As String = "RD140001"
    Private cmd_ReadLineAddress As String = "RD020001"
    Private cmd_ReadSegment0_HeadTemp As String = "0007"
    Private cmd_ReadSegment0_IntenalTemp As String = "0006"
    Private cmd_ReadSegment0 As String = "0000"
    Private cmd_ReadSegment1 As String = "0100"
    Private cmd_ReadSegment2 As String = "0200"
    Private cmd_ReadSegment3 As String = "0303"
    Private cmd_ReadSegment30 As String = "1E00" 'for Head temperature
    Private cmd_Segment4 As String = "0400"    ' for 20us ,write T.Max, T. Min ,TA Min, TA Max , TBr Min
    Private cmd_Segment9 As String = "0900"    ' For read Sigma
    Private cmd_ReadSegment31 As String = "1F"
    Private cmd_ReadSegment14 As String = "RD0E0001"  ' for Emissivity Slope
    Private cmd_Segment15_1 As String = "0F01"  ' for items 1 and 2
    Private cmd_Segment15_2 As String = "0F03"  ' written for item 3

    Private cmd_ReadSegment19 As String = "RD130002"  'Used to read Pyrometer Highbyte and Low Byte
    Private cmd_Segment14 As String = "0E00"     'Used to write Emisssion Slope
    Private cmd_ReadSegment30_1 As String = "1E01" ' Used to read TBr-Max
    Private cmd_Segment20 As String = "1400"     ' used to write TBr-Max/wait
    Private cmd_Segment19 As String = "1300"    ' used to store Pyro_Temp_array which we got from Pyrometer
    Private cmd_Segment29 As String = "1D00"    'used to Initialize the sensor type (Item1)         added 23 Sep2013
    Private cmd_Segment29_item2 As String = "1D01"    'used to Initialize the sensor type (Item2)
    Private cmd_Segment29_item3 As String = "1D02"    'used to Initialize the sensor type (Item3)
    ''' <summary>
    ''' Three entries, indexes 0 to 2.
    ''' </summary>
    Private SegmentElementLimit() As Integer = {8, 8, 5}

    Dim flagopenfile As Boolean = False
    Private Flag_PortErr_PyrometerErrCode As Boolean = False
    Private FlagEL50 As Boolean = False

#End Region

#Region "Declaration of Delegates"
    ''' <summary>
    ''' Each delegate is bound to its handler once, when the form is built, so the same instance can
    ''' be passed around without creating a new one per call.
    ''' </summary>
    Private obj_statusMsg As setTextCallBack = New setTextCallBack(AddressOf DisplayStatusMsg)
    Private obj_CmbDevLst As Cmb_DevLst = New Cmb_DevLst(AddressOf AddItems_into_cmbdevicelist)

    Private obj_statusbar As TextMsg = New TextMsg(AddressOf DisplayStatusMsg_rev1)

#End Region

#Region "Objects required for locking purpose"
    ''' <summary>
    ''' A lock object protects shared state only if every code path that touches that state locks
    ''' this same instance. Two objects keep two independent locks, so holding one does not block
    ''' the other.
    ''' </summary>
    Private myLock As New Object
    Private mylock1 As New Object
    Private flagOneTime As Boolean = True
    Private FlagOneTimeCount As Integer = 0

    Private FlagTwoClr As Boolean = False

    'Create arraylist for New Emissivity
    Private NewEmiss_Array, NewEmissSlope_Array As New ArrayList
    ''' <summary>
    ''' Three delegates of the same type, each bound to a different handler, so the field picks
    ''' which method runs.
    ''' </summary>
    Private obj_ShowCalcEmissivity As SetTempTextCallback3 = New SetTempTextCallback3(AddressOf SetCalculatedEmissivity)
    Private obj_ShowInternalTemp As SetTempTextCallback3 = New SetTempTextCallback3(AddressOf SetDeviceInternalTemp)
    Private obj_ToolStripCombo As SetTempTextCallback3 = New SetTempTextCallback3(AddressOf AddItemsInToolStripCombo)
#End Region

    ''' <summary>
    ''' Field initializers, including the serial port and delegates, have already run when
    ''' InitializeComponent creates the designer controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, managed components are left alone and only the base class
            ' runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
