' Holds the shared state and helpers for talking to up to three serial devices, with the readings
' kept as strings for each device. It also holds status-code texts, emissivity and device file
' names, and a serial port declared WithEvents. The helpers trim process memory, busy-wait, show
' error messages by code number and convert between hex digits and numbers. Every field is Public
' in a Module, so any code in the program reads and writes the same single copy, and nothing here
' controls the order of updates. Option Compare Text makes the string matches in the Select Case
' blocks below case-insensitive.
Option Compare Text

Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Collections.ArrayList


Module ModMT500Protocol

    ''' <summary>
    ''' Each setting and flag comes in three copies: no suffix for the first device, 2 for the
    ''' second and 3 for the third.
    ''' </summary>
    Public ComPortNumber As String
    Public ComPortNumber2 As String
    Public ComPortNumber3 As String


    Public GlobalLineAddress As String = ""
    ''' <summary>
    ''' All connection flags start False, and nothing in this module sets them.
    ''' </summary>
    Public DeviceConnected As Boolean = False
    Public DeviceConnected2 As Boolean = False
    Public DeviceConnected3 As Boolean = False

    ''' <summary>
    ''' Passing -1 for both sizes asks Windows to trim the working set of the given process.
    ''' </summary>
    Public Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" _
        (ByVal process As IntPtr, _
         ByVal minimumWorkingSetSize As Integer, _
         ByVal maximumWorkingSetSize As Integer) As Integer


    ''' <summary>
    ''' Collects garbage and waits for finalizers first, so freed objects are gone before the
    ''' working set is trimmed.
    ''' </summary>
    Public Sub FlushMemory()
        Dim tp As Process = Process.GetCurrentProcess()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' The working-set call is made only on NT-family Windows.
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            SetProcessWorkingSetSize(tp.Handle, -1, -1)
        End If
    End Sub

    ''' <summary>
    ''' Busy-waits by counting from 0 to num in an empty loop, so the time taken depends on CPU
    ''' speed and the UI thread is blocked meanwhile. For example, num = 1000 runs 1001 passes, and
    ''' a negative num runs none.
    ''' </summary>
    Public Sub Delay(ByVal num As Double)
        Dim i As Double
        For i = 0 To num
        Next

    End Sub

    ''' <summary>
    ''' Codes 1 to 7 each show the matching basMain.ErrCode message; any other number shows nothing.
    ''' Non-numeric text makes CDbl throw, and the empty Catch swallows that, so again nothing is
    ''' shown.
    ''' </summary>
    Public Sub DisplayErrorMsg(ByVal strErrCD As String)
        Try
            If CDbl(strErrCD) = 1 Then
                MsgBox(basMain.ErrCode1, MsgBoxStyle.Critical)
            ElseIf CDbl(strErrCD) = 2 Then
                MsgBox(basMain.ErrCode2, MsgBoxStyle.Critical)
            ElseIf CDbl(strErrCD) = 3 Then
                MsgBox(basMain.ErrCode3, MsgBoxStyle.Critical)
            ElseIf CDbl(strErrCD) = 4 Then
                MsgBox(basMain.ErrCode4, MsgBoxStyle.Critical)
            ElseIf CDbl(strErrCD) = 5 Then
                MsgBox(basMain.ErrCode5, MsgBoxStyle.Critical)
            ElseIf CDbl(strErrCD) = 6 Then
                MsgBox(basMain.ErrCode6, MsgBoxStyle.Critical)
            ElseIf CDbl(strErrCD) = 7 Then
                MsgBox(basMain.ErrCode7, MsgBoxStyle.Critical)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public PyroTemp_Dev1 As String
    Public PyroTemp_Dev2 As String
    Public PyroTemp_Dev3 As String
    Public CalEmiss_Dev1 As String
    Public CalEmiss_Dev2 As String
    Public CalEmiss_Dev3 As String
    Public PyroIntTemp_Dev1 As String
    Public PyroIntTemp_Dev2 As String
    Public PyroIntTemp_Dev3 As String
    Public FBght_Dev1 As String
    Public FBght_Dev2 As String
    Public FBght_Dev3 As String
    Public SBght_Dev1 As String
    Public SBght_Dev2 As String
    Public SBght_Dev3 As String
    Public HeadTemp_Dev1 As String
    Public HeadTemp_Dev2 As String
    Public HeadTemp_Dev3 As String

    ''' <summary>
    ''' Despite its name this is a Double; the strStatusCd_0 to strStatusCd_14 texts describe status
    ''' codes 0 to 14.
    ''' </summary>
    Public strStatusCd As Double
    Public strStatusCd_0 As String = "No Error"
    Public strStatusCd_1 As String = "Signal is lower than sensor sensitivity"
    Public strStatusCd_2 As String = "Out of range due to T brightness minimum"
    Public strStatusCd_3 As String = "Big difference between brightness"
    Public strStatusCd_4 As String = "Amplifier in saturation"
    Public strStatusCd_5 As String = "Amplifier can’t setup stable gain"
    Public strStatusCd_6 As String = "Sharp brightness jump"
    Public strStatusCd_7 As String = "Non stable object measurement"
    Public strStatusCd_8 As String = "No model number"
    Public strStatusCd_9 As String = "Device not calibrated "
    Public strStatusCd_10 As String = "Gain factor test not done"
    Public strStatusCd_11 As String = "Internal temperature warning"
    Public strStatusCd_12 As String = "DMA overflow"
    Public strStatusCd_13 As String = "Thermopile ambient temperature too low"
    Public strStatusCd_14 As String = "Thermopile ambient temperature too high"

    Public T_Max_Dev1 As String
    Public T_Min_Dev1 As String
    Public TA_Max_Dev1 As String
    Public TA_Min_Dev1 As String
    Public TBr_Min_Dev1 As String
    Public Tau_Dev1
    Public Celsius_Dev1 As String
    Public PeakOnOff_Dev1
    Public PTotSampleNo_Dev1
    Public PAvgNo_Dev1
    Public PDelayNo_Dev1
    Public PHolderValue_Dev1
    Public Emiss_Dev1 As String
    Public strVout As String
    Public strTamb As String
    Public strStatusCode As String
    Public SWVer_Dev1 As String
    Public SensorType_Dev As String
    Public SensorSerialNo_Dev1 As String
    Public SensorSerialNo_Dev2 As String
    Public SensorSerialNo_Dev3 As String

    Public ModeNo As String

    Public strData As String = ""
    Public strchksum As String = ""
    Public strcmd As String = ""
    Public strHex As String = ""
    Public ii As String = ""
    Public strItem1 As String = ""
    Public strItem2 As String = ""
    Public strItem3 As String = ""
    Public str As String
    Public strValue As String
    Public ErrString As String

    Public FindEtxPos As Integer
    Public strChkSum_RecdString As String = ""
    ''' <summary>
    ''' Creating the port does not open it; it starts on COM2 at 19200 baud, 8 data bits, no parity
    ''' and one stop bit.
    ''' </summary>
    Public WithEvents port As SerialPort = New SerialPort("COM2", 19200, Parity.None, 8, StopBits.One)

#Region "Serial Data Communication"
    Public strRecdValue As String = ""
    Public strSeprate As String = ""
    Public strPart1 As String
    Public strPart2 As String
    Public strPart3 As String
    Public SwithStatus As Boolean = False
    Public totstrvalue As String
    Public strSTX As Integer
    Public strETX As Integer
    Public strACK As Integer
    Public strNAK As Integer
    Public EmissivitySlopeFilePath As String
    Public EmissivitySlopeFilePathSecDevice As String
    ''' <summary>
    ''' Single-colour and two-colour alloy file names, with separate names for the second device.
    ''' </summary>
    Public FileNameSingleColour As String = "AlloyS.txt"
    Public FileNameTwoColour As String = "AlloyT.txt"
    Public FileNameSingleColourSecDevice As String = "AlloySS.txt"
    Public FileNameTwoColourSecDevice As String = "AlloyST.txt"
    ''' <summary>
    ''' These lists start empty and are filled elsewhere.
    ''' </summary>
    Public EmissivitySlopeArray As ArrayList = New ArrayList
    Public EmissivitySlopeArraySecDevice As ArrayList = New ArrayList
    Public Temperature As ArrayList = New ArrayList

    Public DeviceFileArray As ArrayList = New ArrayList
    Public DeviceFileName As String = "Device.txt"
    Public DeviceFilePath As String
    Public sInputLine As String
    Public StTime1 As String
    Public StTime2 As String
    Public StTime3 As String
    Public StTime4 As String
    Public StTime5 As String
    Public StopTime As String
    Public strSeprate1 As String
    Public strSeprate2 As String
    Public strSeprate3 As String
#End Region

#Region "MT500 Protocol Functions"

    ''' <summary>
    ''' Reads the hex string from its rightmost character, with j as the power of 16. For example,
    ''' "1A" gives 10 * 1 + 1 * 16 = 26, returned as text. An empty string returns "0", and any
    ''' character that is not a hex digit counts as 0.
    ''' </summary>
    Public Function ConvertHexadecimalToDecimal(ByVal strHexVal As String) As String
        Dim dblDecVal As Double
        Dim dblDigitVal As Double
        Dim j As Integer
        Dim intLen As Integer = Len(strHexVal)
        For j = 0 To intLen - 1
            ' Mid is 1-based, so intLen - j picks the j-th character counting from the right.
            dblDigitVal = HexToNo(Mid(strHexVal, intLen - j, 1))
            dblDecVal = dblDecVal + dblDigitVal * Math.Pow(16, j)
        Next
        ConvertHexadecimalToDecimal = dblDecVal
        dblDecVal = Nothing
        dblDigitVal = Nothing
        j = Nothing
        intLen = Nothing
    End Function

    ''' <summary>
    ''' Returns the value 0 to 15 of a single hex digit. Any other input, including longer strings,
    ''' matches no case and returns the Integer default of 0.
    ''' </summary>
    Public Function HexToNo(ByVal i As String) As Integer
        Select Case i
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                HexToNo = CInt(i)
            Case "A", "a"
                HexToNo = 10
            Case "B", "b"
                HexToNo = 11
            Case "C", "c"
                HexToNo = 12
            Case "D", "d"
                HexToNo = 13
            Case "E", "e"
                HexToNo = 14
            Case "F", "f"
                HexToNo = 15
        End Select
    End Function

    ''' <summary>
    ''' Values outside 0 to 15 match no case and return Nothing.
    ''' </summary>
    Public Function NoToHex(ByVal i As Integer) As String
        Select Case i
            Case 0 To 9
                NoToHex = CStr(i)
            Case 10
                NoToHex = "A"
            Case 11
                NoToHex = "B"
            Case 12
                NoToHex = "C"
            Case 13
                NoToHex = "D"
            Case 14
                NoToHex = "E"
            Case 15
                NoToHex = "F"
        End Select
    End Function

    ''' <summary>
    ''' Reads only the first two characters of the argument as a two-digit hex number, high digit
    ''' first. For example, "3F" gives 3 * 16 + 15 = 63. A character that is not a hex digit, or a
    ''' missing one, is passed unchanged to CInt, which throws for non-numeric or empty text.
    ''' </summary>
    Public Function CheckSum(ByVal strChkSum) As Long
        Dim str As Integer
        Dim str1 As Integer
        Dim strData1 As String
        Dim strData2 As String

        strData1 = Mid(strChkSum, 1, 1)
        Select Case strData1
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                strData1 = CStr(CInt(strData1))
            Case "A", "a"
                strData1 = CStr(10)
            Case "B", "b"
                strData1 = CStr(11)
            Case "C", "c"
                strData1 = CStr(12)
            Case "D", "d"
                strData1 = CStr(13)
            Case "E", "e"
                strData1 = CStr(14)
            Case "F", "f"
                strData1 = CStr(15)
        End Select
        strData2 = Mid(strChkSum, 2, 1)
        Select Case strData2
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                strData2 = CStr(CInt(strData2))
            Case "A", "a"
                strData2 = CStr(10)
            Case "B", "b"
                strData2 = CStr(11)
            Case "C", "c"
                strData2 = CStr(12)
            Case "D", "d"
                strData2 = CStr(13)
            Case "E", "e"
                strData2 = CStr(14)
            Case "F", "f"
                strData2 = CStr(15)
        End Select

        str = CInt(strData1)
        str1 = CInt(strData2)
        ' str holds the high digit and str1 the low one, so the high digit is weighted by 16.
        Return CLng((str1 * 1.0) + (str * 16.0))
    End Function

#End Region

End Module
