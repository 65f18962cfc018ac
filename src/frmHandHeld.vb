Imports System.Data.OleDb
Imports System.Threading
Imports System.ComponentModel
Imports System.Security.Permissions
Imports ZedGraph
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Net.Mail


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmHandHeld
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so event handlers for this column header can be attached with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader

#Region " Declaration"
    Dim Ctl_AddMode As Integer
    Dim Value_SetMode As Integer
    ' Pyrometer Range
    ' Record++++++++++++++++++++++++++++++++++++++++++++++++++++

    Dim myPane As GraphPane
    ''' <summary>
    ''' A ZedGraph GraphPane held separately from myPane; both stay Nothing until a pane object is
    ''' assigned.
    ''' </summary>
    Dim OfflinePane As GraphPane
    Dim TimeCounter_HeadTemp As Double
    ''' <summary>
    ''' An array declared without a size, so it is Nothing until assigned; indexing or reading
    ''' Length before that throws a NullReferenceException.
    ''' </summary>
    Dim SplitName() As String
    Public ButtonMode As Integer


#Region "Get Temp Delta"
#End Region

#Region "Record_DataBase"
    ''' <summary>
    ''' DateTime is a value type, so until assigned this holds DateTime.MinValue rather than
    ''' Nothing.
    ''' </summary>
    Dim currdatetime As DateTime
    Dim currdatetime_dev2 As DateTime
    ''' <summary>
    ''' Holds Nothing until a DataSet is assigned, so any table access before that throws.
    ''' </summary>
    Dim Ds As DataSet
#End Region

#Region "Read Offline Data"
    ''' <summary>
    ''' A Thread object can be started only once, so each run needs a new instance. Threads are
    ''' foreground by default and keep the process alive after the form closes unless IsBackground
    ''' is set to True.
    ''' </summary>
    Dim download_offline_thread As Thread
    ''' <summary>
    ''' Like download_offline_thread, each run needs a fresh Thread instance.
    ''' </summary>
    Dim process_thread As Thread

#End Region

    ''' <summary>
    ''' Integer fields start at 0 until assigned.
    ''' </summary>
    Dim TotalDevices As Integer
    ''' <summary>
    ''' Declared without New, so the list is Nothing; calling Add before a List is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim measures As List(Of Double)
    Dim NoOfDev As Integer
    Dim t As Thread
    Dim DevIndx As Integer
    Dim DevIndx1 As Integer
    '**************************************************************
    '**************************************************************
#End Region

    '******************************************************************

    Public LogTime_Dev1 As String
    Public LogTime_Dev2 As String
    Public LogTime_Dev3 As String
    Public LogTime_Dev4 As String
    Public LogTime_Dev5 As String

    Public FileName1 As String
    Public FileName2 As String
    Public FileName3 As String
    Public PrintChNo2 As String 'for saving Temp
    Public PrintChNo3 As String 'For saving Emiss
    Dim strfilepath As String
    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Dim resizing As Boolean
    ''' <summary>
    ''' This collection type has no public constructor; an instance comes from a TableLayoutPanel's
    ''' RowStyles property, and columnStyles likewise from ColumnStyles.
    ''' </summary>
    Dim rowStyles As TableLayoutRowStyleCollection
    Dim columnStyles As TableLayoutColumnStyleCollection

    ''' <summary>
    ''' Declared without WithEvents, so Handles clauses cannot bind its events; handlers would need
    ''' AddHandler.
    ''' </summary>
    Dim ToolTip1 As ToolTip
    Dim ToolTip2 As ToolTip
    Dim Now1 As DateTime
    Dim timestamp As Double
    Dim userDefMinute As Integer
    Dim stritem As String
    Dim testfile As String
    Dim WriteSucessful As Boolean
    Dim Read_from As String
    Dim noofitems As Integer
    Dim str As String
    Dim str1 As String
    Dim str2 As String
    Dim strcmd As String
    Dim strRecdValue As String
    Dim strcal As String
    Dim MsgMode As Integer
    Dim ToolStripComboMode As Integer
    Dim mode As Integer
    Dim SplitData_apart_spot() As String

#Region "ComPort"
    Dim startIndex As Integer
#End Region


#Region "VarDeclaration"

    ' Pyrometer Model & Serial No
    Dim Add As String
    Dim SerialNo As String
    Dim SType As String
    ' ***********************

    ' Communication
    Dim BW1_CloseFormOnComplete As Boolean
#End Region

#Region "Array"


    ''' <summary>
    ''' Nothing until an array is assigned.
    ''' </summary>
    Dim ComNameArray() As String

    ' Read From F/W***************************************************************************
#End Region

#Region "TauCalculation"
    ' Tau graph
    Dim ResponseTime As Integer
#End Region

    ' Array Tcl_Pyro_Value

    Dim SensType As Double

    Dim Emiss As Double
    Dim EmissSlope As Double
    Dim Temp As Double
    Dim FBght As Double
    Dim SBght As Double
    Dim IntTemp As Double
    ''' <summary>
    ''' These Double fields all start at 0.0 until assigned.
    ''' </summary>
    Dim T_Max As Double
    Dim T_Min As Double
    Dim TA_Max As Double
    Dim TA_Min As Double
    Dim TBr_Min As Double
    Dim Tau As Double

    Dim Sigma As Double
    Dim AllowedDiff As Double

    Dim Peak As Double
    Dim PTotSamples As Double
    Dim PAvgNo As Double
    Dim PDelayNo As Double
    Dim PSType As Double
    Dim PHoldValue As Double


    Dim Unit As Double
    Dim MovAvg As Double
    Dim BBDed As Double
    Dim ClrFlag As Double
    Dim Lamda1 As Double
    Dim Lamda2 As Double
    Dim Coeff1 As Double
    Dim Coeff2 As Double
    ''' <summary>
    ''' Long in Visual Basic is a signed 64-bit integer.
    ''' </summary>
    Dim Laser As Long
    Dim Output As Long
    Dim CommType As Long
    Dim Model As String

    'Array for splitRowHeading
    Dim Result As DialogResult
    ''' <summary>
    ''' Nothing until a string array is assigned.
    ''' </summary>
    Dim SplitRowHeading As String()

    'Variable for graph

    ' Port exception code for pyrometer error code
    Dim Temp1 As Double
    Dim Temp2 As Double

End Class
