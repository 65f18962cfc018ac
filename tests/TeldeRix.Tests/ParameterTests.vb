Public Class ParameterTests

    ''' <summary>
    ''' There is one "name value" pair per line, each ending in LF, with the unit in °C.
    ''' </summary>
    Friend Const Parameters As String = "emissivity 0.950" & vbLf & "unit C" & vbLf & "tcl 3" & vbLf & "model 500" & vbLf &
        "firmware 1.05" & vbLf & "serial 20417" & vbLf & "tmin 300" & vbLf & "tmax 1600" & vbLf & "inttemp 28" & vbLf
    Private Const Memory As String = Parameters & "event 1 25.03.2026 09:15:00.250 812 0.950" & vbLf
    Private Const PortMessage As String = "Could not open the COM port.  Most likely it is already in use, has been removed, or is unavailable."

    <Fact>
    Public Sub ConnectShowsTheDeviceValues()
        Using rig As New Rig(Memory)
            rig.Connect()
            With rig.Form
                Assert.Equal(0.95D, .txt_emiss.Value)
                Assert.Equal("°C", .cmbUnit.Text)
                Assert.Equal(3, .cmb_tCL1.SelectedIndex)
                Assert.Equal("500", .txt_modelno.Text)
                ' The basic range is built from tmin and tmax followed by the unit sign.
                Assert.Equal("300°C...1600°C", .txt_basicrange.Text)
                Assert.Equal("20417", .txt_srno.Text)
                Assert.Equal("1.05", .txt_swver.Text)
                Assert.Equal("28°C", .txt_inttemp.Text)
                Assert.Equal("1", .lblNofEvents.Text)
            End With
        End Using
    End Sub

    <Fact>
    Public Sub ChangedParametersReachTheDeviceAndAFreshConnectReadsThemBack()
        Using rig As New Rig(Memory)
            rig.Connect()
            With rig.Form
                ' The value is changed while the field has focus, and focus then moves to
                ' cmbComPort, as it would when a user leaves the field.
                .txt_emiss.Focus()
                .txt_emiss.Value = 0.8D
                .cmbComPort.Focus()
                Rig.Choose(.cmbUnit, 1)
                ' In °F, 300 × 1.8 + 32 = 572, 1600 × 1.8 + 32 = 2912 and 28 × 1.8 + 32 = 82.4,
                ' which shows as 82.
                Rig.WaitFor(Function() .txt_basicrange.Text = "572°F...2912°F" AndAlso .txt_inttemp.Text = "82°F", "the range and the internal temperature in °F")
                Rig.Choose(.cmb_tCL1, 5)
                ' The wait lasts until all three write flags are clear, so none of the writes is
                ' still pending when the fields are blanked.
                Rig.WaitFor(Function() Not (.Flag_Write_Emissivity Or .Flag_Write_Unit Or .Flag_Write_tCL), "the writes")
                ' These fields are blanked so that the assertions after reconnecting can pass only
                ' on values read back from the device.
                .txt_emiss.Value = 0D
                .cmbUnit.SelectedIndex = -1
                .cmb_tCL1.SelectedIndex = -1
                rig.Connect()
                Assert.Equal(0.8D, .txt_emiss.Value)
                Assert.Equal("°F", .cmbUnit.Text)
                Assert.Equal(5, .cmb_tCL1.SelectedIndex)
                Assert.Empty(rig.Messages)
            End With
        End Using
    End Sub

    <Fact>
    Public Sub AWriteTheDeviceRefusesShowsItsErrorText()
        Using rig As New Rig(Memory)
            rig.Connect()
            rig.Form.txt_emiss.Focus()
            rig.Form.txt_emiss.Value = 5D
            rig.Form.cmbComPort.Focus()
            Rig.WaitFor(Function() rig.Messages.Count > 0, "the error message")
            Assert.Equal(TeldeRix.basMain.ErrCode4, rig.Messages.Single())
        End Using
    End Sub

    <Fact>
    Public Sub ConnectShowsThePortMessageWhenThePortWontOpenOrNothingAnswers()
        Using rig As New Rig(Nothing)
            rig.Form.btn_Connect.PerformClick()
            Assert.Equal(PortMessage, rig.Form._StatusbarText.Text)
            rig.Form._StatusbarText.Text = ""
            rig.Form.cmbComPort.SelectedItem = Rig.Port
            rig.Form.btn_Connect.PerformClick()
            Rig.WaitFor(Function() rig.Form._StatusbarText.Text <> "", "the port message")
            Assert.Equal(PortMessage, rig.Form._StatusbarText.Text)
            ' Label1 staying hidden shows that the failed connect never counted as connected;
            ' Rig.Connect waits on that label.
            Assert.False(rig.Form.Label1.Visible)
        End Using
    End Sub

End Class
