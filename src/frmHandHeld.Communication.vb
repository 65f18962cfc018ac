Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports System.Threading

Partial Public Class frmHandHeld
    Inherits System.Windows.Forms.Form

    ' The error code digit that the pyrometer sent after a NAK in the last exchange, else 0.
    Private ErrorCode As Integer = 0

    Private Sub frmHandHeld_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ComNameArray = SerialPort.GetPortNames()
        cmbComPort.Items.AddRange(ComNameArray)
        ' ZedGraphControl makes its window before it has a parent, and Mono's X11 driver leaves that
        ' window outside the form until the control is added again to a parent that has a window.
        XpPanel1.Controls.Remove(zg_recordview)
        XpPanel1.Controls.Add(zg_recordview)
    End Sub

    ''' <summary>
    ''' Opens ComPort on the chosen port, unless it is open on that port already, and reads the
    ''' pyrometer on the BW worker.
    ''' </summary>
    Private Sub btn_Connect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Connect.Click
        SyncLock myLock
            PortExpCd = 0
            Try
                If ComPort.IsOpen And ComPort.PortName <> cmbComPort.Text Then ComPort.Close()
                If Not ComPort.IsOpen Then
                    ComPort.PortName = cmbComPort.Text
                    ComPort.ReadTimeout = 1000
                    ComPort.Open()
                End If
            Catch ex As IOException
                PortExpCd = 1
            Catch ex As UnauthorizedAccessException
                PortExpCd = 1
            Catch ex As ArgumentException
                PortExpCd = 1
            End Try
        End SyncLock
        If PortExpCd > 0 Then
            View_Port_Or_ErrorCode_Message()
        ElseIf Not BW.IsBusy Then
            BW.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Reads the parameters, model, firmware, serial number and number of events of the device at
    ''' DeviceAdd, shows them, then leaves BW1 reading the internal temperature.
    ''' </summary>
    Private Sub BW_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BW.DoWork
        ' Line address, emissivity, unit and tCL; model and firmware; serial number; events.
        Dim Reads(,) As String = {{cmd_ReadSegment2, "04"}, {cmd_ReadSegment3, "02"}, {Mid(cmd_ReadSrNo, 3, 4), Items}, {cmd_ReadSegment30, Items}}
        Dim Values As New ArrayList
        Flag_Read = False
        For r As Integer = 0 To Reads.GetUpperBound(0)
            Read_Segment_rev1(Reads(r, 0), Reads(r, 1), BaudRate, DeviceAdd, ComPort)
            Check_PortError_and_PyrometerErrorCode()
            If Flag_PortErr_PyrometerErrCode Then
                View_Port_Or_ErrorCode_Message()
                Exit Sub
            End If
            Values.AddRange(Data_Array)
        Next

        ' One device is connected at a time, so it is always device 0.
        DevIndx = 0
        DevIndx1 = DevIndx
        For Each DeviceArray As ArrayList In New ArrayList() {ConnectedAddArrayList, LineAdd_Array, Emiss_Array, Unit_Array, tCL_Array, Model_Array, SWVer_Array, SerialNo_Array, NoOfEvents_Array}
            DeviceArray.Clear()
        Next
        ConnectedAddArrayList.Add(DeviceAdd)
        LineAdd_Array.Add(Values(0))
        Emiss_Array.Add(Values(1) / 1000)
        Unit_Array.Add(deg & If(Values(2) = 1, Unit_F, Unit_C))
        tCL_Array.Add(Values(3))
        Model_Array.Add(Values(4))
        SWVer_Array.Add(Format(Values(5) / 100, "0.00"))
        SerialNo_Array.Add(Values(6))
        NoOfEvents_Array.Add(Values(7))

        Me.Invoke(New MethodInvoker(Sub()
                                        txt_emiss.Value = Emiss_Array(DevIndx)
                                        cmbUnit.SelectedIndex = Values(2)
                                        cmb_tCL1.SelectedIndex = tCL_Array(DevIndx)
                                        txt_modelno.Text = Model_Array(DevIndx)
                                        txt_srno.Text = SerialNo_Array(DevIndx)
                                        txt_swver.Text = SWVer_Array(DevIndx)
                                        lblNofEvents.Text = NoOfEvents_Array(DevIndx)
                                        lblNofEvents.Visible = True
                                        Label1.Visible = True
                                    End Sub))
        Me.Invoke(obj_CmbDevLst, New Object() {DeviceAdd})
        Me.Invoke(obj_statusbar, New Object() {"Pyrometer connected on " & ComPort.PortName})
        Unit_Conversion()
        Read_Internal_Temperature(DevIndx)
        Flag_Read = True
        Start_BW1()
    End Sub

    Private Sub Read_From_Pyrometer()
        Read_Internal_Temperature(DevIndx1)
        Thread.Sleep(500)
    End Sub

    ''' <summary>
    ''' Each Write_*_Segment writes its value, clears its flag and returns the BW1 loop to reading
    ''' once no other write is queued.
    ''' </summary>
    Private Sub Write_Emissivity_Segment()
        WriteSucessful = CheckAcknowledgement(Send_Command("WR0201" & Items & HexWord(CInt(txt_emiss.Value * 1000)), BaudRate, DeviceAdd, ComPort))
        If Not WriteSucessful Then View_Port_Or_ErrorCode_Message()
        Flag_Write_Emissivity = False
        Flag_Read = Not (Flag_Write_Emissivity Or Flag_Write_Unit Or Flag_Write_tCL)
    End Sub

    Private Sub Write_Unit_Segment()
        WriteSucessful = CheckAcknowledgement(Send_Command("WR0202" & Items & HexWord(cmbUnit.SelectedIndex), BaudRate, DeviceAdd, ComPort))
        If WriteSucessful Then
            Unit_Array(DevIndx) = cmbUnit.Text
            Unit_Conversion()
        Else
            View_Port_Or_ErrorCode_Message()
        End If
        Flag_Write_Unit = False
        Flag_Read = Not (Flag_Write_Emissivity Or Flag_Write_Unit Or Flag_Write_tCL)
    End Sub

    Private Sub Write_tCL_Segment()
        WriteSucessful = CheckAcknowledgement(Send_Command("WR0203" & Items & HexWord(Get_Index_Value_From_tCL()), BaudRate, DeviceAdd, ComPort))
        If Not WriteSucessful Then View_Port_Or_ErrorCode_Message()
        Flag_Write_tCL = False
        Flag_Read = Not (Flag_Write_Emissivity Or Flag_Write_Unit Or Flag_Write_tCL)
    End Sub

    ''' <summary>Writing 0 events to segment 1E empties the device's event memory.</summary>
    Private Sub Write_Segment_ForClearMem()
        WriteSucessful = CheckAcknowledgement(Send_Command("WR" & cmd_ReadSegment30 & Items & HexWord(0), BaudRate, DeviceAdd, ComPort))
    End Sub

    ''' <summary>
    ''' Reads strItems (two hex digits) items of the segment and first item in strCmd, e.g. "0100" &
    ''' "02" for T max and T min. Data_Array then holds one number an item, and is empty when the
    ''' exchange failed.
    ''' </summary>
    Private Sub Read_Segment_rev1(ByVal strCmd As String, ByVal strItems As String, ByVal intBaud As Integer, ByVal strAddress As String, ByVal Port As SerialPort)
        Dim Reply As String = Send_Command("RD" & strCmd & strItems, intBaud, strAddress, Port)
        Dim Values As New ArrayList
        If Mid(Reply, 1, 1) = Chr(2) Then
            For item As Integer = 0 To CInt(ConvertHexadecimalToDecimal(strItems)) - 1
                Values.Add(CDbl(ConvertHexadecimalToDecimal(Mid(Reply, 6 + 4 * item, 4))))
            Next
        End If
        Data_Array = Values
    End Sub

    ''' <summary>Reads the event record at intIndex of segment strCmd and returns the checked reply, or "".</summary>
    Private Function Read_Event_Record(ByVal strCmd As String, ByVal intIndex As Integer, ByVal intBaud As Integer, ByVal strAddress As String, ByVal Port As SerialPort) As String
        Return Send_Command("RD" & strCmd & HexWord(intIndex), intBaud, strAddress, Port)
    End Function

    ''' <summary>
    ''' One exchange under myLock: sends STX, address, command, ETX and the checksum that
    ''' CheckMeterReceivedData also computes, then reads the reply up to its checksum, an ACK, or a
    ''' NAK and its error code digit. Returns the reply, or "" when the port is not open (PortExpCd
    ''' 1), nothing came within the read timeout (2) or the reply failed the check (3). A NAK sets
    ''' ErrorCode.
    ''' </summary>
    Private Function Send_Command(ByVal strCommand As String, ByVal intBaud As Integer, ByVal strAddress As String, ByVal Port As SerialPort) As String
        Send_Command = ""
        SyncLock myLock
            PortExpCd = 0
            ErrorCode = 0
            Try
                If Port.BaudRate <> intBaud Then Port.BaudRate = intBaud
                HexString(strAddress & strCommand)
                Port.DiscardInBuffer()
                Port.Write(Chr(2) & strAddress & strCommand & Chr(3) & Mid(Hex(totstrvalue + 3), 2, 2))
                Dim Received As String = Chr(Port.ReadChar())
                If Received = Chr(2) Then
                    Do
                        Received &= Chr(Port.ReadChar())
                    Loop Until Received.EndsWith(Chr(3))
                    Received &= Chr(Port.ReadChar()) & Chr(Port.ReadChar())
                    If Not CheckMeterReceivedData(Received) Then PortExpCd = 3
                ElseIf Received = Chr(15) Then
                    Received &= Chr(Port.ReadChar())
                    ErrorCode = HexToNo(Mid(Received, 2, 1))
                ElseIf Received <> Chr(6) Then
                    PortExpCd = 3
                End If
                If PortExpCd = 0 Then Send_Command = Received
            Catch ex As TimeoutException
                PortExpCd = 2
            Catch ex As InvalidOperationException
                PortExpCd = 1
            Catch ex As IOException
                PortExpCd = 1
            End Try
        End SyncLock
    End Function

    ''' <summary>A value as four hex digits, high digit first: 950 gives "03B6".</summary>
    Private Function HexWord(ByVal Value As Integer) As String
        Return NoToHex((Value >> 12) And 15) & NoToHex((Value >> 8) And 15) & NoToHex((Value >> 4) And 15) & NoToHex(Value And 15)
    End Function

    Private Sub Check_PortError_and_PyrometerErrorCode()
        Flag_PortErr_PyrometerErrCode = PortExpCd > 0 Or ErrorCode > 0
    End Sub

    ''' <summary>MsgMode 1 shows the text of port exception code strText in the status bar, MsgMode 2 the pyrometer error code's message.</summary>
    Private Sub DisplayStatusMsg(ByVal strText As String)
        If MsgMode = 1 Then
            _StatusbarText.Text = Choose(CInt(strText), PortExpCd_1, PortExpCd_2, PortExpCd_3, PortExpCd_4)
        ElseIf MsgMode = 2 Then
            DisplayErrorMsg(strText)
        End If
    End Sub

    Private Sub DisplayStatusMsg_rev1(ByVal strText As String)
        _StatusbarText.Text = strText
    End Sub

    Private Sub AddItems_into_cmbdevicelist(ByVal strText As String)
        If Not cmbDeviceList.Items.Contains(strText) Then cmbDeviceList.Items.Add(strText)
        cmbDeviceList.SelectedItem = strText
    End Sub

    Private Sub SetText_lbl(ByRef ctl As Control, ByVal strText As String)
        ctl.Text = strText
    End Sub

End Class
