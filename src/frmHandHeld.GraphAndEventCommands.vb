' Partial form code for a handheld device link and its record viewer. It checks serial replies
' framed by STX and ETX and sums a checksum over a string's hex character codes. It sets up and
' rescales the ZedGraph pane on zg_recordview. Its radio-button handlers switch between the two
' grids and the graph, clear device memory, and export the event ListView to a tab-separated file.
' Zg_Reocrd_Graph_BasicSettingsNew must run before the scaling methods, because it assigns the
' shared OfflinePane that they use.
Option Compare Text
Option Explicit On 

Imports System.IO.Ports.SerialPort
Imports System.IO
Imports System.Threading
Imports ZedGraph

Partial Public Class frmHandHeld
    Inherits System.Windows.Forms.Form






    ''' <summary>
    ''' A reply starting with Chr(strSTX) returns True when ETX sits third from its end (STX, data,
    ''' ETX, two checksum characters). Any other first character, or empty input, returns False.
    ''' </summary>
    Public Function CheckRecdString(ByVal strRecdStr) As Boolean

        ' A reply too short for Mid, such as a lone STX where Len - 2 is -1, raises an error. The
        ' assignment is then skipped, so the function returns its default False.
        On Error Resume Next

        strSTX = 2 '02
        strETX = 3 '03
        strACK = 6 '06
        strNAK = 15 '15

        If Mid(strRecdStr, 1, 1) = Chr(strSTX) Then
            CheckRecdString = (Mid(strRecdStr, Len(strRecdStr) - 2, 1) = Chr(strETX))

        ElseIf Mid(strRecdStr, 1, 1) = Chr(strNAK) Then
            ' Leaving here without assigning the result returns the default False, the same as the
            ' Else branch.
            Exit Function

        Else
            CheckRecdString = False

        End If

    End Function
    ''' <summary>
    ''' Sets the class-level totstrvalue to zero, then adds CheckSum of each character's hex code.
    ''' For "AB", CheckSum is called with "41" and then "42". The total is left in totstrvalue; the
    ''' function's own String result is never assigned.
    ''' </summary>
    Public Function HexString(ByVal EvalString) As String

        Dim length, i As Integer
        Dim HexHold As String


        totstrvalue = 0
        ' Leading and trailing spaces are trimmed first, so they add nothing to the sum.
        EvalString = Trim(EvalString)
        length = Len(EvalString)
        For i = 1 To length
            HexHold = Hex(Asc(Mid(EvalString, i, 1)))
            totstrvalue = totstrvalue + CheckSum(HexHold)

        Next
        length = 0
        i = 0
        HexHold = Nothing


    End Function
    ''' <summary>
    ''' Binds OfflinePane to zg_recordview's pane and applies fixed styling. The Y range is 250 to
    ''' 2500 and the X axis is a date axis with auto limits. AxisChange recalculates the layout and
    ''' Invalidate repaints it.
    ''' </summary>
    Private Sub Zg_Reocrd_Graph_BasicSettingsNew()

        'This code to set graph basic setting

        'Setting of grph back color 

        zg_recordview.GraphPane.Fill.Color = Color.FromArgb(color4(0), color4(1), color4(2))
        OfflinePane = zg_recordview.GraphPane
        OfflinePane.Border.IsVisible = False
        OfflinePane.Chart.Fill = New Fill(Color.FromArgb(color4(0), color4(1), color4(2)))

        OfflinePane.Title.Text = ""
        OfflinePane.XAxis.Title.Text = ""
        OfflinePane.YAxis.Title.Text = Offline_GraphYTile_C
        OfflinePane.YAxis.Title.FontSpec.Angle = 180
        OfflinePane.YAxis.Title.FontSpec.Family = "Microsoft Sans Serif"
        OfflinePane.YAxis.Title.FontSpec.IsBold = False
        OfflinePane.YAxis.Title.FontSpec.Size = 11

        OfflinePane.XAxis.Title.Text = "Time"

        OfflinePane.XAxis.Title.FontSpec.Angle = 0
        OfflinePane.XAxis.Title.FontSpec.Family = "Microsoft Sans Serif"
        OfflinePane.XAxis.Title.FontSpec.IsBold = False
        OfflinePane.XAxis.Title.FontSpec.Size = 11
        OfflinePane.YAxis.Scale.Min = 250
        OfflinePane.YAxis.Scale.Max = 2500

        'To Show Minor Grid line
        OfflinePane.YAxis.MinorGrid.IsVisible = True
        OfflinePane.XAxis.MinorGrid.IsVisible = True


        OfflinePane.XAxis.MajorGrid.IsVisible = True  'to show grid
        OfflinePane.XAxis.MajorGrid.Color = Color.DarkGreen ' setting of grid Color
        OfflinePane.XAxis.MajorGrid.DashOff = 2  'setting of Dash off
        OfflinePane.XAxis.MajorGrid.DashOn = 2   'setting of Dash on

        OfflinePane.X2Axis.MajorTic.Size = 5

        'Set the y YAxis 
        OfflinePane.YAxis.MajorGrid.IsVisible = True    'setting of grid Visibility
        OfflinePane.YAxis.MajorGrid.Color = Color.DarkGreen 'setting of grid Line color
        OfflinePane.YAxis.MajorGrid.DashOff = 2  'setting of Dash off
        OfflinePane.YAxis.MajorGrid.DashOn = 2   'setting of Dash on

        OfflinePane.YAxis.MajorTic.Size = 5

        ' With a date axis, the step values below are counted in the hour unit. A major step of 24
        ' gives one major tick a day, and a minor step of 4 gives a minor tick every four hours.
        OfflinePane.XAxis.Type = AxisType.Date


        OfflinePane.XAxis.Scale.MinorUnit = DateUnit.Hour
        OfflinePane.XAxis.Scale.MajorUnit = DateUnit.Hour


        OfflinePane.XAxis.Scale.MinAuto = True
        OfflinePane.XAxis.Scale.MaxAuto = True

        OfflinePane.XAxis.Scale.LabelGap = 0.2F  ' this line Cause the differance time to chage
        OfflinePane.XAxis.Scale.MinGrace = 0
        OfflinePane.XAxis.Scale.MaxGrace = 0

        OfflinePane.XAxis.Scale.MajorStep = 24
        OfflinePane.XAxis.Scale.MinorStep = 4

        ' "hh" is the 12-hour clock, so the labels carry no AM/PM marker and no date.
        OfflinePane.XAxis.Scale.Format = ("hh:mm:ss")

        OfflinePane.XAxis.Scale.FontSpec.Size = 7.5
        OfflinePane.YAxis.Scale.FontSpec.Size = 8
        OfflinePane.LineType = ZedGraph.LineType.Normal
        zg_recordview.AxisChange()
        zg_recordview.Invalidate()


    End Sub
    ''' <summary>
    ''' Resets both axes to automatic scaling, then replaces the Y limits with values from the
    ''' channel arrays. The minimum gets 100 below and the maximum 50 above. For a lowest reading of
    ''' 400 and a highest of 1200, the Y axis runs from 300 to 1250.
    ''' </summary>
    Private Sub FitToScale_offlinetrend()


        With OfflinePane.YAxis
            .Scale.MinAuto = True
            .Scale.MaxAuto = True
            .Scale.MinorStepAuto = True
            .CrossAuto = True
            .Scale.MagAuto = True
            .Scale.FormatAuto = True

        End With
        With OfflinePane.XAxis
            .Scale.MinAuto = True
            .Scale.MaxAuto = True
            .Scale.MinorStepAuto = True
            .CrossAuto = True
            .Scale.MagAuto = True
            .Scale.FormatAuto = True
        End With

        Dim adMinV As Double        'Min Y value
        Dim adMaxV As Double        'Max Y value
        With OfflinePane
            .YAxis.Scale.MinAuto = False
            .YAxis.Scale.MaxAuto = True


            adMinV = GetMin(ChMin_Array)
            adMinV = adMinV - 100

            .YAxis.Scale.Min = adMinV
            adMaxV = GetMax(ChMax_Array)
            adMaxV = adMaxV + 50
            .YAxis.Scale.Max = adMaxV

        End With


        zg_recordview.AxisChange()
        zg_recordview.Invalidate()

    End Sub
    ''' <summary>
    ''' Puts both axes back on automatic scaling. The X minor step stays manual, unlike in
    ''' FitToScale_offlinetrend.
    ''' </summary>
    Private Sub Set_Graph_Auto_Scale_OfflineTrend()
        'method for auto scaling the graph

        With OfflinePane.YAxis
            .Scale.MinAuto = True
            .Scale.MaxAuto = True

            .Scale.MinorStepAuto = True
            .CrossAuto = True
            .Scale.MagAuto = True
            .Scale.FormatAuto = True

        End With
        With OfflinePane.XAxis
            .Scale.MinAuto = True
            .Scale.MaxAuto = True
            .Scale.MajorStepAuto = True
            .Scale.MinorStepAuto = False
            .CrossAuto = True
            .Scale.MagAuto = True
            .Scale.FormatAuto = True

        End With
        zg_recordview.AxisChange()
        zg_recordview.Invalidate()
       
    End Sub
    ''' <summary>
    ''' Only the first four characters of each item are read, and items whose prefix is not numeric
    ''' are skipped. For "1234abc", "0987" and "x12" the result is 1234. An empty list, or one with
    ''' no numeric prefix, returns 0.
    ''' </summary>
    Private Function GetMax(ByVal Maxarray As ArrayList) As Double
        Dim MaxTotal As Double
        Dim MaxTemp As Integer
        Dim X As Integer
        For X = 0 To Maxarray.Count - 1
            If IsNumeric(Mid(Maxarray.Item(X), 1, 4)) Then
                ' A running value of 0 counts as "nothing found yet", so the next numeric item
                ' always replaces it.
                If MaxTemp.Equals(0) Or Mid(Maxarray.Item(X), 1, 4) > MaxTemp Then
                    MaxTemp = Mid(Maxarray.Item(X), 1, 4)
                    MaxTotal = MaxTemp
                End If
            End If
        Next
        GetMax = MaxTotal
    End Function
    ''' <summary>
    ''' Works the same way as GetMax but keeps the smallest four-character prefix. For "1234" and
    ''' "0987" it returns 987. Because 0 means "unset", an item reading "0000" is replaced by
    ''' whichever numeric item follows it.
    ''' </summary>
    Private Function GetMin(ByVal Minarray As ArrayList) As Double
        Dim MinTotal As Double
        Dim MinTemp As Integer
        Dim X As Integer
        For X = 0 To Minarray.Count - 1
            If IsNumeric(Mid(Minarray.Item(X), 1, 4)) Then
                If MinTemp.Equals(0) Or Mid(Minarray.Item(X), 1, 4) < MinTemp Then
                    MinTemp = Mid(Minarray.Item(X), 1, 4)
                    MinTotal = MinTemp

                End If


            Else

            End If
        Next

        GetMin = MinTotal

    End Function

    Private Sub DataGridView2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Label5.Visible = False
        ' If several rows are selected, BlockName ends up holding the first cell of the last row
        ' visited. If none is selected, BlockName keeps its earlier value and that block is read
        ' again.
        For Each row As DataGridViewRow In DataGridView2.SelectedRows
            BlockName = row.Cells(0).Value.ToString()
        Next
        readBlockWise(BlockName)
        rdShowGraph.Enabled = True
        rdSaveEvents.Enabled = True
        rdShowGraph.Visible = True
        rdBack.Visible = True
        rdShowData.Checked = False
        rdShowData.Enabled = True
        rdShowData.Visible = True

    End Sub

    Private Sub rdShowGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdShowGraph.Click
        zg_recordview.Visible = True
        Label5.Visible = False
        DataGridView1.Visible = False
        DataGridView2.Visible = False

        ' The graph's point list is emptied before the pane is set up again, so points from a
        ' previous block are not kept.
        zg1_list1.Clear()


        ' The pane settings are applied before ViewOfflineGraph so that OfflinePane is already
        ' bound and styled when the graph is drawn.
        Zg_Reocrd_Graph_BasicSettingsNew()
        ViewOfflineGraph()
        rdShowData.Checked = False
        rdShowData.Enabled = True
        rdShowGraph.Enabled = False
        rdBack.Enabled = True
        rdBack.Checked = False

    End Sub

    Private Sub rdSaveEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdSaveEvents.Click
        saveAsExcel()
    End Sub

    Private Sub rdClearMem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdClearMem.Click
        Try
            Write_Segment_ForClearMem()
            ' Success is read from the shared WriteSucessful flag after the clear-memory write,
            ' not from a return value.
            If (WriteSucessful) Then
                lblNofEvents.Text = 0
                _StatusbarText.Text = "Memory Cleared Sucessfully"
                DataGridView1.Visible = False
                DataGridView2.Visible = False
            Else
                View_Port_Or_ErrorCode_Message()

            End If
        Catch ex As IOException
        End Try


    End Sub

    ''' <summary>
    ''' Returns from the graph to the first grid and re-enables the graph, save and data buttons.
    ''' </summary>
    Private Sub rdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdBack.Click
        zg_recordview.Visible = False
        DataGridView1.Visible = True
        Label5.Visible = False
        rdShowGraph.Enabled = True
        rdShowGraph.Checked = False
        rdBack.Checked = False
        rdSaveEvents.Visible = True
        rdSaveEvents.Enabled = True
        rdShowData.Checked = False
        rdShowData.Enabled = True

    End Sub

    ''' <summary>
    ''' Shows the second grid on its own. Graph and Back are disabled and Save is hidden until Back
    ''' is pressed.
    ''' </summary>
    Private Sub rdShowData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdShowData.Click
        DataGridView2.Visible = True
        zg_recordview.Visible = False
        DataGridView1.Visible = False
        Label5.Visible = True
        rdShowGraph.Enabled = False
        rdBack.Enabled = False
        rdShowGraph.Checked = False
        rdBack.Checked = False
        rdSaveEvents.Checked = False
        rdSaveEvents.Visible = False

    End Sub

    Private Sub rdShowEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdShowEvents.Click
        Readdata()
    End Sub
    Private Sub rdSaveallEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdSaveallEvents.Click
        ' When the list is empty, every record is loaded with ReaddataAll before the export.
        ' Otherwise the rows already in the list are exported as they are.
        If ListView1.Items.Count = 0 Then

            ReaddataAll()
            saveAsExcelAll()


        Else


            saveAsExcelAll()


        End If
        ' The radio button is unchecked so that it does not stay selected after the export.
        rdSaveallEvents.Checked = False


    End Sub
    ''' <summary>
    ''' Copies the ListView into a DataTable with one column per ListView column. After asking for a
    ''' file name, it writes a blank line, then the upper-cased column names, then one line per row,
    ''' with every value followed by a tab. The result is plain tab-separated text saved with an
    ''' .xls extension. Any exception is shown in a message box.
    ''' </summary>
    Private Sub saveAsExcelAll()
        Dim fileName As String = ""
        Try

            Dim dtSample As DataTable = New DataTable()
            Dim i As Integer = 0
            For i = 0 To ListView1.Columns.Count - 1
                dtSample.Columns.Add(ListView1.Columns(i).Text)
            Next
            For i = 0 To ListView1.Items.Count - 1
                dtSample.Rows.Add()
                For j As Integer = 0 To ListView1.Columns.Count - 1
                    ' Every item needs a subitem for each column. Otherwise the exception is
                    ' caught and shown below, and nothing is exported.
                    dtSample.Rows(dtSample.Rows.Count - 1)(ListView1.Columns(j).Index) = ListView1.Items(i).SubItems(j).Text
                Next
            Next
            Using sfdTheFile As SaveFileDialog = New SaveFileDialog()
                sfdTheFile.Title = "Save As"
                sfdTheFile.OverwritePrompt = True
                ' The default name is built from today's day number, full month name and year,
                ' separated by underscores.
                sfdTheFile.FileName = "Data Records_On_" & DateAndTime.Day(Date.Today) & "_" & Date.Today.ToString("MMMM") & "_" & Year(Date.Today)

                sfdTheFile.DefaultExt = ".xls"
                sfdTheFile.Filter = "Excel Workbook(.xls)|"
                sfdTheFile.AddExtension = True
                If (sfdTheFile.ShowDialog() = DialogResult.OK) Then
                    fileName = sfdTheFile.FileName
                Else
                    ' Exit Try leaves the Using block, so the dialog is still disposed.
                    Exit Try
                End If

            End Using
            ' A cancelled dialog ends the export without a file or a message.
            Dim objSW As StreamWriter = New StreamWriter(fileName)
            objSW.WriteLine() 'Don't remove this dummy line.Write starts from 2nd row onwards.
            'Column Names
            For iCol As Integer = 0 To dtSample.Columns.Count - 1
                objSW.Write(dtSample.Columns(iCol).ToString().ToUpper() & vbTab)
            Next
            objSW.WriteLine()

            'Datarows
            For iRow As Integer = 0 To dtSample.Rows.Count - 1
                For jCol As Integer = 0 To dtSample.Columns.Count - 1
                    ' Empty DataTable cells hold DBNull rather than Nothing. Convert.ToString
                    ' turns them into an empty string, so every cell still adds one tab.
                    If (Not dtSample.Rows(iRow)(jCol) Is Nothing) Then
                        objSW.Write(Convert.ToString(dtSample.Rows(iRow)(jCol)) & vbTab)
                    Else
                        objSW.Write(vbTab)
                    End If
                Next
                objSW.WriteLine()
            Next
            objSW.Close()
            MsgBox("Data Exported In Excel File")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        Finally

        End Try
    End Sub

End Class
