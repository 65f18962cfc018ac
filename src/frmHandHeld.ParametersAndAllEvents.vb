' Handlers on the handheld form set request flags such as Flag_Write_Unit and start the
' BackgroundWorker BW1. BW1's DoWork loop serves one request per pass for as long as BW1_start
' stays true, and runs Unit_Conversion once after the loop ends. Device replies arrive in the
' shared Data_Array, filled by Read_Segment_rev1 and checked through
' Check_PortError_and_PyrometerErrorCode. Temperatures lose an offset of 273, may be converted to
' Fahrenheit, and are passed to controls with Invoke or BeginInvoke. Stored event records are cut
' up by fixed character positions into "*"-separated rows that fill ListView1.
Option Compare Text

Imports System.Threading
Imports System
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports System.Windows.Forms
Imports ZedGraph

Partial Public Class frmHandHeld
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by Unit_Conversion to one below the value left in Data_Array(1) after any Fahrenheit
    ''' conversion.
    ''' </summary>
    Private basicRangeMin As Object

    ' arraylist to store connected device address


    Private Sub Unit_Conversion()
        ' store all data segment(Tmin/Tmax,Unit_C,Tmin_max,TA_Min,TA_Max,Response Time,emissivity ,tcl,analog ) in segment buffer

        ' store Tmin and Tmax in segment buffer in Array 


        Read_Segment_rev1(cmd_ReadSegment1, "02", BaudRate, DeviceAdd, ComPort)
        ' Data_Array is only used when this check leaves Flag_PortErr_PyrometerErrCode False, so a
        ' failed read changes neither the range text nor basicRangeMin.
        Check_PortError_and_PyrometerErrorCode()
        'If no port and device error found

        If Flag_PortErr_PyrometerErrCode = False Then
            'store Tmin and Tmax in segment buffer in Array 
            Data_Array(0) = Convert.ToString(Data_Array(0) - 273)
            ' Both raw limits lose an offset of 273 before the optional *1.8+32 step, so the
            ' Fahrenheit formula works on the Celsius-scale value, e.g. 1273 becomes 1000, then
            ' 1832.
            Data_Array(1) = Convert.ToString(Data_Array(1) - 273)
            ' The unit of the device at DevIndx decides the conversion.
            If Unit_Array(DevIndx) = deg + Unit_F Then ' convert to F 
                ' Option Compare Text makes the unit test above case-insensitive; CInt rounds to
                ' the nearest whole number and halves go to the even value.
                Data_Array(1) = CInt((Data_Array(1) * 1.8) + 32)
                Data_Array(0) = CInt((Data_Array(0) * 1.8) + 32)

                T_Min_MaxArray(0) = txt_basicrange
                ' The label reads element 1, then "...", then element 0, each followed by the
                ' device's unit string, e.g. "1832°F...932°F".
                T_Min_MaxArray(1) = Data_Array(1) & Unit_Array(DevIndx) & "..." & Data_Array(0) & Unit_Array(DevIndx)
                ' BeginInvoke queues the label update on the UI thread and returns at once,
                ' because this runs on the worker thread after the DoWork loop.
                txt_basicrange.BeginInvoke(New SetControlTextInvoker(AddressOf SetText_lbl), T_Min_MaxArray)
                basicRangeMin = Data_Array(1) - 1
            Else

                ' Array for Min and MAx in basic range 
                T_Min_MaxArray(0) = txt_basicrange
                T_Min_MaxArray(1) = Data_Array(1) & Unit_Array(DevIndx) & "..." & Data_Array(0) & Unit_Array(DevIndx)
                txt_basicrange.BeginInvoke(New SetControlTextInvoker(AddressOf SetText_lbl), T_Min_MaxArray)
                basicRangeMin = Data_Array(1) - 1
            End If

        End If

    End Sub
    Private Sub Unit_Conversion_startup()

        ' The four limit lists are changed in place for the selected device only, so each call
        ' applies the formula again, e.g. 100 becomes 212, then 414 on a second call.
        If cmbUnit.Text = deg & Unit_F Then ' convert to F 


            TA_Min_Array.Item(cmbDeviceList.SelectedIndex) = CInt((TA_Min_Array.Item(cmbDeviceList.SelectedIndex) * 1.8) + 32)
            TA_Max_Array.Item(cmbDeviceList.SelectedIndex) = CInt((TA_Max_Array.Item(cmbDeviceList.SelectedIndex) * 1.8) + 32)

            T_Min_Array.Item(cmbDeviceList.SelectedIndex) = CInt((T_Min_Array.Item(cmbDeviceList.SelectedIndex) * 1.8) + 32)
            T_Max_Array.Item(cmbDeviceList.SelectedIndex) = CInt((T_Max_Array.Item(cmbDeviceList.SelectedIndex) * 1.8) + 32)


        End If

    End Sub
    ''' <summary>
    ''' Pads the text to 10 characters by appending character code 20, e.g. "123" gets 7 of them;
    ''' text of 10 or more characters is returned unchanged because the loop then runs zero times.
    ''' </summary>
    Private Function CheckDataLength_rev1(strData As String)
        Dim dataStr As String = ""

        Dim length As Integer
        length = Len(strData)

        dataStr = strData
        For loopCount As Integer = 1 To 10 - length
            dataStr = dataStr + Chr(20)
        Next
        Return dataStr
    End Function
    ''' <summary>
    ''' Clearing BW1_start and waiting 200 ms gives the DoWork loop time to leave before the port it
    ''' uses is closed.
    ''' </summary>
    Private Sub BW1_Disposed(sender As Object, e As EventArgs) Handles BW1.Disposed
        BW1_start = False
        Thread.Sleep(200)
        Close_Comport()
    End Sub
    Private Sub Close_Comport()
        ' Close comes before Dispose, with short pauses between them; after this, ComPort cannot
        ' be reopened without a new port object.
        ComPort.Close()
        Threading.Thread.Sleep(50)
        ComPort.Dispose()
        Threading.Thread.Sleep(50)
    End Sub
    ''' <summary>
    ''' Each pass serves at most one request, in a fixed priority: read, then emissivity, then unit,
    ''' then tCL. Handlers set Flag_Read to 0 so that their write branch can be reached.
    ''' </summary>
    Private Sub BW1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BW1.DoWork
        ' Turning off cross-thread checks lets the routines called from here touch controls
        ' directly from the worker thread.
        CheckForIllegalCrossThreadCalls = False
        While BW1_start
            ' Flag_Process is False while a request is being served and True between passes, so
            ' other code can tell when the port is idle.
            Flag_Process = False
            If Flag_Read Then
                Read_From_Pyrometer()
            ElseIf Flag_Write_Emissivity Then

                Write_Emissivity_Segment()
            ElseIf Flag_Write_Unit Then

                Write_Unit_Segment()
            ElseIf Flag_Write_tCL Then
                Write_tCL_Segment()

            End If

            Flag_Process = True
            FlushMemory()
        End While


        ' Runs only once BW1_start has gone False and the loop has ended, and still on the worker
        ' thread.
        Unit_Conversion()

    End Sub
    Public Sub NoTemperature_Set_TMin(strNo As Integer)
        ' When no temperature is available or the status code is positive, PyroTemp gets one below
        ' the selected device's T_Min, e.g. 600 gives 599.
        If PyroTemp = "" Or strStatusCd > 0 Then PyroTemp = T_Min_Array(cmbDeviceList.SelectedIndex) - 1

    End Sub
    

    Private Sub SetDeviceInternalTemp(ByVal strText As String)
        ' Only the reading for the device selected in cmbDeviceList is shown, so readings from
        ' other addresses don't overwrite the box.
        If DevIndx1 = cmbDeviceList.SelectedIndex Then

            txt_inttemp.Text = strText

        End If

    End Sub
    Private Sub AddItemsInToolStripCombo(ByVal strText As String)

        ' Mode 1 appends a device entry, mode 2 only sets the visible text, and any other mode
        ' does nothing.
        If ToolStripComboMode = 1 Then
            cmbDeviceList.Items.Add(strText)

        ElseIf ToolStripComboMode = 2 Then
            cmbDeviceList.Text = strText
        End If


    End Sub
    Private Sub SetCalculatedEmissivity(ByVal strText As String)

        txt_CalEmiss.Text = strText
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs)
        ' Works as a toggle: a running worker is asked to stop by clearing BW1_start, so its loop
        ' ends after the current pass; an idle worker is started.
        If BW1.IsBusy = True Then
            BW1_start = False
            BW1_CloseFormOnComplete = False

        Else
            BW1_start = True
            BW1.RunWorkerAsync()
        End If

    End Sub
    Private Sub Start_BW1()

        ' RunWorkerAsync throws InvalidOperationException if BW1 is already busy; that case and
        ' the others listed are ignored, so a second start request is silently dropped.
        Try
            BW1_start = True
            BW1_CloseFormOnComplete = True
            Threading.Thread.Sleep(100)
            BW1.RunWorkerAsync()
        Catch ex As InvalidOperationException
        Catch ex As NullReferenceException
        Catch ex As MissingMethodException
        End Try


    End Sub
    Private Sub Stop_BW1()
        Try
            If BW1.IsBusy = True Then
                ' CancelAsync only sets CancellationPending; the DoWork loop shown here ends
                ' through BW1_start, which is cleared right after.
                BW1.CancelAsync()
                BW1_start = False
                Threading.Thread.Sleep(100)
            End If
            BW1_start = False
            BW1_CloseFormOnComplete = False
            Threading.Thread.Sleep(100)
        Catch ex As InvalidOperationException
        Catch ex As NullReferenceException
        Catch ex As MissingMethodException
        End Try

    End Sub
    Private Sub cmbUnit_GotFocus(sender As Object, e As EventArgs) Handles cmbUnit.GotFocus
        cmbUnit.BackColor = Color.White
    End Sub

    Private Sub cmbUnit_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUnit.SelectionChangeCommitted
        ' The unit write is only requested when devices are listed, but the worker is started
        ' either way, so its loop then keeps serving any other set flags.
        If (cmbDeviceList.Items.Count > 0) Then
            Flag_Read = 0
            Flag_Write_Unit = True


        End If
        BW1_start = True
        If BW1.IsBusy = False Then BW1.RunWorkerAsync()
    End Sub
    Private Sub txt_emiss_LostFocus(sender As Object, e As EventArgs) Handles txt_emiss.LostFocus
        ' Every loss of focus restores the colour and queues an emissivity write, even if the
        ' value was not changed.
        txt_emiss.BackColor = Color.FromArgb(color4(0), color4(1), color4(2))

        Flag_Read = 0
        Flag_Write_Emissivity = True

        BW1_start = True
        If BW1.IsBusy = False Then BW1.RunWorkerAsync()

    End Sub
    Private Sub View_Port_Or_ErrorCode_Message()
        ' A port error code is shown first with MsgMode 1; otherwise the device error code is
        ' shown with MsgMode 2, and only when it is positive. Invoke waits for the UI thread to
        ' show the message.
        If (PortExpCd > 0) Then
            MsgMode = 1
            str = PortExpCd

            Me.Invoke(obj_statusMsg, New Object() {str})
        Else
            MsgMode = 2
            str = ErrorCode
            If (ErrorCode > 0) Then Me.Invoke(obj_statusMsg, New Object() {str})

        End If


    End Sub

    Private Sub cmb_ResponseTime_GotFocus(sender As Object, e As EventArgs) Handles cmb_ResponseTime.GotFocus
        cmb_ResponseTime.BackColor = Color.White

    End Sub
    Private Function Get_Index_Value_From_tCL() As Integer
        Return cmb_tCL1.SelectedIndex
    End Function
    Private Function Get_Index_Value_From_ResponseTime_SingleColour() As Integer
        Dim RT_IndexVal As Integer

        ' Maps the list index to the value sent to the device and, as a side effect, sets
        ' ResponseTime, e.g. index 3 gives 10 and ResponseTime 200. An index outside 0–11, such as
        ' -1 with nothing selected, returns 0 and leaves ResponseTime as it was.
        If cmb_ResponseTime.SelectedIndex = 0 Then
            RT_IndexVal = 1
            ResponseTime = 20
        ElseIf cmb_ResponseTime.SelectedIndex = 1 Then
            RT_IndexVal = 3
            ResponseTime = 50
        ElseIf cmb_ResponseTime.SelectedIndex = 2 Then
            RT_IndexVal = 5
            ResponseTime = 100
        ElseIf cmb_ResponseTime.SelectedIndex = 3 Then
            RT_IndexVal = 10
            ResponseTime = 200
        ElseIf cmb_ResponseTime.SelectedIndex = 4 Then
            RT_IndexVal = 30
            ResponseTime = 300
        ElseIf cmb_ResponseTime.SelectedIndex = 5 Then
            RT_IndexVal = 50
            ResponseTime = 500
        ElseIf cmb_ResponseTime.SelectedIndex = 6 Then
            RT_IndexVal = 100
            ResponseTime = 1000
        ElseIf cmb_ResponseTime.SelectedIndex = 7 Then
            RT_IndexVal = 300
            ResponseTime = 2000
        ElseIf cmb_ResponseTime.SelectedIndex = 8 Then
            RT_IndexVal = 500
            ResponseTime = 3000
        ElseIf cmb_ResponseTime.SelectedIndex = 9 Then
            RT_IndexVal = 1000
            ResponseTime = 4000
        ElseIf cmb_ResponseTime.SelectedIndex = 10 Then
            RT_IndexVal = 3000
            ResponseTime = 5000
        ElseIf cmb_ResponseTime.SelectedIndex = 11 Then
            RT_IndexVal = 5000
            ResponseTime = 10000
        End If


        Return RT_IndexVal
    End Function
    Private Function Get_Index_Value_From_ResponseTime_TwoColour() As Integer
        Dim RT_IndexVal As Integer
        ' Same idea with a shorter list, indexes 0–8, starting at 10; ResponseTime is not touched
        ' and an unmatched index returns 0.
        If cmb_ResponseTime.SelectedIndex = 0 Then
            RT_IndexVal = 10
        ElseIf cmb_ResponseTime.SelectedIndex = 1 Then
            RT_IndexVal = 30
        ElseIf cmb_ResponseTime.SelectedIndex = 2 Then
            RT_IndexVal = 50
        ElseIf cmb_ResponseTime.SelectedIndex = 3 Then
            RT_IndexVal = 100
        ElseIf cmb_ResponseTime.SelectedIndex = 4 Then
            RT_IndexVal = 300
        ElseIf cmb_ResponseTime.SelectedIndex = 5 Then
            RT_IndexVal = 500
        ElseIf cmb_ResponseTime.SelectedIndex = 6 Then
            RT_IndexVal = 1000
        ElseIf cmb_ResponseTime.SelectedIndex = 7 Then
            RT_IndexVal = 3000
        ElseIf cmb_ResponseTime.SelectedIndex = 8 Then
            RT_IndexVal = 5000
        End If


        Return RT_IndexVal
    End Function
    Private Function Get_Index_Value_From_ResponseTime_Thermopile() As Integer
        Dim RT_IndexVal As Integer
        ' Indexes 0–7 map to values from 30 to 5000; any other index returns 0.
        If cmb_ResponseTime.SelectedIndex = 0 Then
            RT_IndexVal = 30
        ElseIf cmb_ResponseTime.SelectedIndex = 1 Then
            RT_IndexVal = 50
        ElseIf cmb_ResponseTime.SelectedIndex = 2 Then
            RT_IndexVal = 100
        ElseIf cmb_ResponseTime.SelectedIndex = 3 Then
            RT_IndexVal = 300
        ElseIf cmb_ResponseTime.SelectedIndex = 4 Then
            RT_IndexVal = 500
        ElseIf cmb_ResponseTime.SelectedIndex = 5 Then
            RT_IndexVal = 1000
        ElseIf cmb_ResponseTime.SelectedIndex = 6 Then
            RT_IndexVal = 3000
        ElseIf cmb_ResponseTime.SelectedIndex = 7 Then
            RT_IndexVal = 5000
        End If


        Return RT_IndexVal
    End Function
    Private Sub cmb_analog_SelectionChangeCommitted(sender As Object, e As EventArgs)

        If (cmbDeviceList.Items.Count > 0) Then
            ' The worker is stopped before the analog-range write flag is set, and it is not
            ' restarted here.
            Stop_BW1()
            Flag_Read = 0
            Flag_Write_AnalogRange = True

        End If
    End Sub

    Private Sub cmbAddress_GotFocus(sender As Object, e As EventArgs) Handles cmbAddress.GotFocus
        cmbAddress.BackColor = Color.White
    End Sub

    Private Sub cmbAddress_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAddress.LostFocus
        cmbAddress.BackColor = Color.FromArgb(color4(0), color4(1), color4(2))
    End Sub

    Private Sub cmbComPort_GotFocus(sender As Object, e As EventArgs) Handles cmbComPort.GotFocus
        cmbComPort.BackColor = Color.White

    End Sub

    Private Sub cmbComPort_LostFocus(sender As Object, e As EventArgs) Handles cmbComPort.LostFocus
        cmbComPort.BackColor = Color.FromArgb(color4(0), color4(1), color4(2))
    End Sub
    Private Sub txt_basicrange_GotFocus(sender As Object, e As EventArgs)
        txt_basicrange.BackColor = Color.White
    End Sub
    Private Sub txt_basicrange_LostFocus(sender As Object, e As EventArgs)
        txt_basicrange.BackColor = Color.FromArgb(color4(0), color4(1), color4(2))
    End Sub
    Private Sub txt_inttemp_GotFocus(sender As Object, e As EventArgs)
        txt_inttemp.BackColor = Color.White
    End Sub
    Private Sub txt_inttemp_LostFocus(sender As Object, e As EventArgs)
        txt_inttemp.BackColor = Color.FromArgb(color4(0), color4(1), color4(2))
    End Sub
    Private Sub txt_srno_GotFocus(sender As Object, e As EventArgs)
        txt_srno.BackColor = Color.White
    End Sub
    Private Sub txt_srno_LostFocus(sender As Object, e As EventArgs)
        txt_srno.BackColor = Color.FromArgb(color4(0), color4(1), color4(2))
    End Sub
    Private Sub txt_swver_GotFocus(sender As Object, e As EventArgs)
        txt_swver.BackColor = Color.White
    End Sub
    Private Sub txt_swver_LostFocus(sender As Object, e As EventArgs)
        txt_swver.BackColor = Color.FromArgb(color4(0), color4(1), color4(2))
    End Sub
    Private Sub txt_modelno_GotFocus(sender As Object, e As EventArgs)
        txt_modelno.BackColor = Color.White
    End Sub
    Private Sub txt_modelno_LostFocus(sender As Object, e As EventArgs)
        txt_modelno.BackColor = Color.FromArgb(color4(0), color4(1), color4(2))
    End Sub
    Private Sub txt_CalEmiss_GotFocus(sender As Object, e As EventArgs)
        txt_CalEmiss.BackColor = Color.White
    End Sub
    Private Sub txt_CalEmiss_LostFocus(sender As Object, e As EventArgs)
        txt_CalEmiss.BackColor = Color.FromArgb(color4(0), color4(1), color4(2))
    End Sub
    Private Sub cmb_ResponseTime_LostFocus(sender As Object, e As EventArgs) Handles cmb_ResponseTime.LostFocus
        cmb_ResponseTime.BackColor = Color.FromArgb(color4(0), color4(1), color4(2))
    End Sub
    Private Sub cmbUnit_LostFocus(sender As Object, e As EventArgs) Handles cmbUnit.LostFocus
        cmbUnit.BackColor = Color.FromArgb(color4(0), color4(1), color4(2))
    End Sub
    Private Sub cmb_tCL1_GotFocus(sender As Object, e As EventArgs) Handles cmb_tCL1.GotFocus
        cmb_tCL1.BackColor = Color.White
    End Sub
    Private Sub cmb_tCL1_LostFocus(sender As Object, e As EventArgs) Handles cmb_tCL1.LostFocus
        cmb_tCL1.BackColor = Color.FromArgb(color4(0), color4(1), color4(2))
    End Sub
    Private Sub cmb_ResponseTime_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmb_ResponseTime.SelectionChangeCommitted
        Flag_Read = 0
        Flag_Write_Response = 1

        BW1_start = 1
        If BW1.IsBusy = 0 Then BW1.RunWorkerAsync()
    End Sub
    Private Sub cmb_tCL1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmb_tCL1.SelectionChangeCommitted
        Flag_Read = 0
        Flag_Write_tCL = 1

        BW1_start = 1
        If BW1.IsBusy = 0 Then BW1.RunWorkerAsync()
    End Sub
    Private Sub cmbAddress_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAddress.SelectionChangeCommitted
        Dim indx As Integer
        Dim AddFlag As Boolean
        AddFlag = True
        ' Any entry that matches the chosen address shows a warning and stops the scan with
        ' AddFlag True. AddFlag ends False only when the last entry checked differs. With an empty
        ' list the loop never runs, AddFlag stays True and the button is not enabled.
        For indx = 0 To ConnectedAddArrayList.Count - 1
            If cmbAddress.Text = ConnectedAddArrayList(indx) Then

                MsgBox("Device Already connected", MsgBoxStyle.Exclamation, Me.Text)
                AddFlag = True
                Exit For
            Else
                AddFlag = False
            End If

        Next
        If AddFlag = False Then btn_Connect.Enabled = True

    End Sub

    Private Sub cmb_analog_SelectionChangeCommitted1(sender As Object, e As EventArgs)

        Flag_Read = 0
        Flag_Write_AnalogRange = True


    End Sub
    Private Sub cmb_comm_mode_SelectionChangeCommitted(sender As Object, e As EventArgs)
        Flag_Read = 0
        flag_Write_CommMode = True

    End Sub
    Private Sub Read_Internal_Temperature(strindx As Integer)

        Try

            ' The address comes from ConnectedAddArrayList at strindx, so strindx must be a valid
            ' index into it; an index out of range raises ArgumentOutOfRangeException, which is
            ' caught below.
            Read_Segment_rev1(cmd_ReadSegment0_IntenalTemp, Items, BaudRate, ConnectedAddArrayList(strindx), ComPort)
            Check_PortError_and_PyrometerErrorCode()
            'If no port and device error found

            If Flag_PortErr_PyrometerErrCode = False Then

                ' IsNumeric guards the multiplication below; a non-numeric reply leaves the
                ' display unchanged.
                If Data_Array.Count > 0 And IsNumeric(Data_Array(0)) Then
                    str = Data_Array(0)

                    If Unit_Array(strindx) = Me.deg + Unit_F Then
                        ' PyroInternalTemp keeps the bare number in the device's own unit, while
                        ' str gains the degree sign and unit for display, e.g. 40 becomes 104 and
                        ' "104" followed by the degree sign and F.
                        str = CInt(str * 1.8 + 32)
                        PyroInternalTemp = str
                        str = str & deg & Unit_F

                    Else
                        PyroInternalTemp = str
                        str = str & deg & Unit_C
                    End If
                    ' Invoke blocks the worker until the UI thread has run the display delegate;
                    ' an exception raised because the form is already disposed is caught below.
                    Me.Invoke(obj_ShowInternalTemp, New Object() {str})
                End If
            End If
        Catch ex As ObjectDisposedException
        Catch ex As InvalidOperationException
        Catch ex As ArgumentOutOfRangeException
        End Try

    End Sub
    'Label label on Form
    Private Sub setLabelTxt(ByVal strText As String, ByVal lbl As System.Windows.Forms.Label)
        ' When called off the UI thread, the method calls itself again through Invoke, which then
        ' takes the direct branch.
        If lbl.InvokeRequired Then
            lbl.Invoke(New setLabelTxtInvoker(AddressOf setLabelTxt), New Object() {strText, lbl})
        Else
            lbl.Text = strText

        End If

    End Sub
    Private Sub ReaddataAll()
        Dim no As Integer
        ProgressBar1.Visible = True
        ' Segment 30 returns the number of stored events; each event is then read by its index
        ' through segment 31.
        Read_Segment_rev1(cmd_ReadSegment30, Items, BaudRate, DeviceAdd, ComPort)
        If Data_Array.Count > 0 Then
            NoOfEvents_Array.Add(Data_Array(0))
            no = NoOfEvents_Array(0)
            CheckForIllegalCrossThreadCalls = False
            ProgressBar1.Minimum = 0
            ' The bar's maximum is the event count, but Step is 0, so nothing here moves the bar.
            ProgressBar1.Maximum = NoOfEvents_Array(0)

            ProgressBar1.ForeColor = Color.Crimson

            ProgressBar1.Step = 0
            ' Records are appended to AllEventRecords in index order, 0 to count-1; the row
            ' numbers used later come from this order.
            For res As Integer = 0 To no - 1
                AllEventRecords.Add(Read_Event_Record(cmd_ReadSegment31, res, BaudRate, DeviceAdd, ComPort))
            Next


            Dim LastBlockNo As Integer
            If AllEventRecords.Count > 1 Then
                If ConvertHexadecimalToDecimal(Mid(AllEventRecords(AllEventRecords.Count - 1), 26, 4)) > 0 Then

                    LastBlockNo = ConvertHexadecimalToDecimal(Mid(AllEventRecords(AllEventRecords.Count - 1), 26, 4))


                End If

            Else
            End If


            readBlockWiseAll()


        Else
        End If
    End Sub
    Private Sub readBlockWiseAll()
        Dim tempDeg As Double
        Dim shownTemp As String
        Dim emissivity As Double
        Dim i As Integer

        Dim hr As String
        Dim min As String
        Dim sec As String
        Dim decSec As String
        Dim year As String
        Dim blockNo As String
        Dim day As String
        Dim month As String

        readTempArray.Clear()
        ListView1.Items.Clear()
        CheckForIllegalCrossThreadCalls = False

        For i = 0 To AllEventRecords.Count - 1

            ' Record layout by 1-based position: 6–9 hex temperature with 273 offset, 10–13 hex
            ' emissivity in thousandths, 14–15 hour, 16–17 minute, 18–19 day, 20–21 month, 22–23
            ' two-digit year, 24–25 second, 26–29 hex block number, 30–33 hex milliseconds.
            tempDeg = ConvertHexadecimalToDecimal(Mid(AllEventRecords(i), 6, 4)) - 273
            ' Emissivity is stored in thousandths, e.g. hex "03B6" is 950 and becomes 0.95.
            emissivity = ConvertHexadecimalToDecimal(Mid(AllEventRecords(i), 10, 4)) / 1000

            shownTemp = "0"
            ' A temperature of zero or below after the offset is shown as "0".
            If Val(tempDeg) > 0 Then shownTemp = tempDeg

            hr = Mid(AllEventRecords(i), 14, 2)
            min = Mid(AllEventRecords(i), 16, 2)
            sec = Mid(AllEventRecords(i), 24, 2)
            decSec = ConvertHexadecimalToDecimal(Mid(AllEventRecords(i), 30, 4))
            blockNo = ConvertHexadecimalToDecimal(Mid(AllEventRecords(i), 26, 4))

            day = Mid(AllEventRecords(i), 18, 2)
            month = Mid(AllEventRecords(i), 20, 2)
            year = Mid(AllEventRecords(i), 22, 2)

            ' Records with a day or month of 0 are kept as rows but get 0 for date, time and
            ' temperature.
            If month > 0 And day > 0 Then

                ' The year is built as "20" plus two digits, e.g. "24" gives 2024. The date and
                ' time fields are read as decimal digits while the milliseconds are hex; DateTime
                ' throws if any part is out of range, e.g. milliseconds above 999.
                Dim dateAndTime As DateTime = New DateTime(CInt("20" & year), CInt(month), CInt(day), CInt(hr), CInt(min), CInt(sec), CInt(decSec))
                Dim date1 As String = dateAndTime.ToString("dd/MM/yyyy")
                ' "HH" is the 24-hour clock. The "/" in the date format becomes the current
                ' culture's date separator.
                Dim time As String = dateAndTime.ToString("HH:mm:ss")
                Dim timeGraph As String = dateAndTime.ToString("HH:mm:ss.fff")

                ' Each row is "index*date*time*temp*emissivity*block*"; the trailing "*" adds an
                ' empty last field after Split. The graph list differs only in keeping
                ' milliseconds in the time.
                readTempArray.Add((i + 1) & "*" & date1 & "*" & time & "*" & shownTemp & "*" & emissivity & "*" & blockNo & "*")
                readTempArrayGraph.Add((i + 1) & "*" & date1 & "*" & timeGraph & "*" & shownTemp & "*" & emissivity & "*" & blockNo & "*")
            Else
                readTempArray.Add((i + 1) & "*" & 0 & "*" & 0 & "*" & 0 & "*" & emissivity & "*" & blockNo & "*")
                readTempArrayGraph.Add((i + 1) & "*" & 0 & "*" & 0 & "*" & 0 & "*" & emissivity & "*" & blockNo & "*")
            End If


        Next
        For k As Integer = 0 To readTempArray.Count - 1

            ListView1.Items.Add(k + 1)

            Dim arr() As String
            arr = Split(readTempArray(k), "*")
            ' Columns follow the item number: block, date, time, temperature, then emissivity,
            ' taken from split fields 5, 1, 2, 3 and 4.
            ListView1.Items(k).SubItems.Add(arr(5))
            ListView1.Items(k).SubItems.Add(arr(1))
            ListView1.Items(k).SubItems.Add(arr(2))
            ListView1.Items(k).SubItems.Add(arr(3))
            ListView1.Items(k).SubItems.Add(arr(4))

        Next
        ProgressBar1.Visible = False
    End Sub

End Class
