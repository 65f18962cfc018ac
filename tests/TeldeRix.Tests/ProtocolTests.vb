''' <summary>
''' Checks that the form is built as MyApplication builds it, with the rig's port offered and the
''' panel captions set. It also tests the frame checks directly on a form that is never connected.
''' CheckMeterReceivedData must find STX, the body, ETX and the right checksum, and
''' CheckAcknowledgement accepts the single ACK character.
''' </summary>
Public Class ProtocolTests

    ''' <summary>
    ''' A single line of memory is enough, since these tests never connect.
    ''' </summary>
    Private Const Memory As String = "emissivity 0.9" & vbLf

    <Fact>
    Public Sub TheFormStartsAsMyApplicationMakesIt()
        Using rig As New Rig(Memory)
            Assert.IsType(Of TeldeRix.frmHandHeld)(rig.Form)
            Assert.Contains(Rig.Port, rig.Form.cmbComPort.Items.Cast(Of String)())
            Assert.Equal("Parameters", rig.Form.XpPanel2_GenPara.Caption)
            Assert.Equal("Communication", rig.Form.XpPanel6_communication.Caption)
            Assert.Equal("Data Details", rig.Form.XpPanel1.Caption)
            Assert.Same(rig.Form.XpPanel1, rig.Form.zg_recordview.Parent)
        End Using
    End Sub

    ''' <summary>A frame: STX, body, ETX and the checksum of the body, the same for requests and replies.</summary>
    Private Shared Function Frame(ByVal body As String, ByVal check As String) As String
        Return Chr(2) & body & Chr(3) & check
    End Function

    <Fact>
    Public Sub RepliesAreCheckedAndAcknowledgementsRead()
        Using form As New TeldeRix.frmHandHeld()
            ' "01" "02" "03B6": 48+49+48+50+48+51+66+54 + 3 = 417 = &H1A1, so the checksum is "A1".
            Assert.True(form.CheckMeterReceivedData(Frame("010203B6", "A1")))
            ' A wrong checksum fails, and so does a frame missing its ETX or its STX.
            Assert.False(form.CheckMeterReceivedData(Frame("010203B6", "A2")))
            Assert.False(form.CheckMeterReceivedData(Chr(2) & "010203B6" & "A1"))
            Assert.False(form.CheckMeterReceivedData("010203B6" & Chr(3) & "A1"))
            Assert.True(form.CheckAcknowledgement(Chr(6)))
            ' Any other reply, including an empty one, is not an acknowledgement.
            Assert.False(form.CheckAcknowledgement(Chr(15) & "4"))
            Assert.False(form.CheckAcknowledgement(""))
        End Using
    End Sub

End Class
