Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Makes the main form the way the program's MyApplication makes it.</summary>
Friend Class TestApplication
    Inherits TeldeRix.My.MyApplication

    Public Function MakeMainForm() As TeldeRix.frmHandHeld
        OnCreateMainForm()
        Return CType(MainForm, TeldeRix.frmHandHeld)
    End Function
End Class

''' <summary>
''' The device stand-in on a virtual serial pair and the shown main form, with message boxes and
''' Save dialogs answered as a user would: each message's text is kept, each Save dialog gets SaveAs.
''' </summary>
Friend NotInheritable Class Rig
    Implements IDisposable

    Public Const Port As String = "/dev/ttyUSB97"
    Public ReadOnly Form As TeldeRix.frmHandHeld
    Public ReadOnly Messages As New List(Of String)
    Public SaveAs As String
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "telderix-" & Path.GetRandomFileName())
    Private ReadOnly Processes As New List(Of Process)
    Private ReadOnly Dialogs As New System.Windows.Forms.Timer With {.Interval = 100}

    ''' <summary>With memory Nothing no device answers on the port.</summary>
    Public Sub New(ByVal memory As String)
        Directory.CreateDirectory(Folder)
        Dim device As String = Path.Combine(Folder, "device")
        Start("socat", "pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & device)
        WaitFor(Function() File.Exists(Port) AndAlso File.Exists(device), "the virtual serial pair")
        If memory IsNot Nothing Then
            File.WriteAllText(Path.Combine(Folder, "memory.txt"), memory)
            Dim ready As New ManualResetEvent(False)
            Dim standIn As Process = Start("mono", String.Format("""{0}"" ""{1}"" ""{2}""", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MT500.exe"), device, Path.Combine(Folder, "memory.txt")))
            AddHandler standIn.OutputDataReceived, Sub(s, e) ready.Set()
            standIn.BeginOutputReadLine()
            Assert.True(ready.WaitOne(20000), "the device stand-in did not start")
        End If
        ' As under Application.Run, the BackgroundWorkers report back through the form's message loop.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Form = New TestApplication().MakeMainForm()
        AddHandler Dialogs.Tick, AddressOf AnswerDialogs
        Dialogs.Start()
        Form.Show()
        Application.DoEvents()
    End Sub

    Public Function PathOf(ByVal name As String) As String
        Return Path.Combine(Folder, name)
    End Function

    Private Function Start(ByVal program As String, ByVal arguments As String) As Process
        Dim info As New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim started As Process = Process.Start(info)
        Processes.Add(started)
        Return started
    End Function

    ''' <summary>Keeps the form's messages flowing until condition holds; fails after 15 seconds.</summary>
    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal what As String)
        Dim deadline As Date = Date.Now.AddSeconds(15)
        While Not condition()
            Assert.True(Date.Now < deadline, "timed out waiting for " & what)
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Connects through the Com-Port list and the Connect button.</summary>
    Public Sub Connect()
        Form.cmbComPort.SelectedItem = Port
        Form.Label1.Visible = False
        Form.btn_Connect.PerformClick()
        WaitFor(Function() Form.Label1.Visible, "Connect")
        WaitFor(Function() Form.txt_inttemp.Text <> "" AndAlso Form.txt_basicrange.Text <> "" AndAlso Not Form.BW.IsBusy, "the internal temperature and the basic range")
    End Sub

    ''' <summary>Chooses an item as a user does, so that SelectionChangeCommitted is raised.</summary>
    Public Shared Sub Choose(ByVal list As ComboBox, ByVal index As Integer)
        list.SelectedIndex = index
        Raise(list, "OnSelectionChangeCommitted", EventArgs.Empty)
    End Sub

    Public Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {e})
    End Sub

    Private Shared Function Field(ByVal owner As Object, ByVal name As String) As Object
        Dim type As Type = owner.GetType()
        While type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            type = type.BaseType
        End While
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If open.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(Field(open, "msgbox_text")))
                open.Close()
            ElseIf open.GetType().Name = "DialogForm" AndAlso SaveAs IsNot Nothing Then
                Dim dialog As Object = Field(open, "owner")
                CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = SaveAs
                SaveAs = Nothing
                CType(Field(dialog, "openSaveButton"), Button).PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dialogs.Stop()
        ' The form's own Stop_BW1 ends the BW1 loop, so that no loop outlives its test.
        GetType(TeldeRix.frmHandHeld).GetMethod("Stop_BW1", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, Nothing)
        WaitFor(Function() Not Form.BW1.IsBusy, "the end of the BW1 loop")
        Form.Dispose()
        For Each running As Process In Processes
            Try
                If Not running.HasExited Then running.Kill()
            Catch ex As System.ComponentModel.Win32Exception When running.HasExited
                ' socat may end by itself once the form has closed its end of the pair.
            End Try
            running.WaitForExit()
        Next
        If File.Exists(Port) Then File.Delete(Port)
        Directory.Delete(Folder, True)
    End Sub

End Class
