Public Class EventMemoryTests

    ''' <summary>
    ''' Block 1's three events lie 1.25 seconds apart, with the milliseconds .250, .500 and .750, so
    ''' grids that show whole seconds drop the fraction.
    ''' </summary>
    Private Const OneBlock As String = ParameterTests.Parameters &
        "event 1 25.03.2026 09:15:00.250 812 0.950" & vbLf &
        "event 1 25.03.2026 09:15:01.500 845 0.950" & vbLf &
        "event 1 25.03.2026 09:15:02.750 871 0.950" & vbLf
    ''' <summary>Block numbers need not start at 1 or follow on; its times are in the afternoon.</summary>
    Private Const Block3 As String =
        "event 3 03.04.2026 14:02:10.000 1012 0.880" & vbLf &
        "event 3 03.04.2026 14:02:11.125 1030 0.880" & vbLf
    ''' <summary>
    ''' Block 1 is followed directly by block 3, with no block 2 between them.
    ''' </summary>
    Private Const TwoBlocks As String = OneBlock & Block3

    ''' <summary>The grid's rows, each as its cells joined by "|".</summary>
    Private Shared Function Rows(ByVal grid As DataGridView) As String()
        ' CStr of a cell with no value gives Nothing, which String.Join writes as empty, so such a
        ' cell still keeps its place between the bars.
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToArray()
    End Function

    ''' <summary>
    ''' Show events is clicked first so that DataGridView2 lists the blocks. CurrentCell is set as a
    ''' real click would set it, and then the protected OnCellClick is raised through Rig.Raise,
    ''' because a grid has no public way to raise CellClick.
    ''' </summary>
    Private Shared Sub ShowBlock(ByVal form As TeldeRix.frmHandHeld, ByVal row As Integer)
        form.rdShowEvents.PerformClick()
        form.DataGridView2.CurrentCell = form.DataGridView2.Rows(row).Cells(0)
        Rig.Raise(form.DataGridView2, "OnCellClick", New DataGridViewCellEventArgs(0, row))
    End Sub

    <Fact>
    Public Sub ShowEventsListsEachBlockWithItsTimesAndCount()
        ' Each block row holds the block number, the first and last event times in dd/MM/yyyy
        ' HH:mm:ss without milliseconds, and the event count.
        Dim rowOfBlock1 As String = "1|25/03/2026 09:15:00|25/03/2026 09:15:02|3"
        Dim rowOfBlock3 As String = "3|03/04/2026 14:02:10|03/04/2026 14:02:11|2"
        ' Block 3 on its own still lists as 3, so the block number is read from the memory and not
        ' counted from 1.
        For Each memoryAndRows As Tuple(Of String, String()) In {Tuple.Create(OneBlock, {rowOfBlock1}), Tuple.Create(TwoBlocks, {rowOfBlock1, rowOfBlock3}), Tuple.Create(ParameterTests.Parameters & Block3, {rowOfBlock3})}
            Using rig As New Rig(memoryAndRows.Item1)
                rig.Connect()
                rig.Form.rdShowEvents.PerformClick()
                Assert.Equal(memoryAndRows.Item2, Rows(rig.Form.DataGridView2))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ABlocksEventsShowInTheCurrentUnitAsATableAndAGraph()
        ' With the unit in °F, temperatures are converted and rounded: 1012 °C × 1.8 + 32 =
        ' 1853.6, which shows as 1854, and 1030 °C gives exactly 1886.
        Using rig As New Rig(TwoBlocks.Replace("unit C", "unit F"))
            rig.Connect()
            With rig.Form
                ' Row 1 of the block list is block 3, the second block in the memory.
                ShowBlock(rig.Form, 1)
                Assert.Equal({"1|03/04/2026|14:02:10|1854|0.88", "2|03/04/2026|14:02:11|1886|0.88"}, Rows(.DataGridView1))
                .rdShowGraph.PerformClick()
                Assert.True(.zg_recordview.Visible)
                Dim points As ZedGraph.IPointList = .zg_recordview.GraphPane.CurveList(0).Points
                Assert.Equal({1854.0, 1886.0}, Enumerable.Range(0, points.Count).Select(Function(i) points(i).Y))
                ' Point X values are OLE Automation dates in days, so multiplying the gap by 86400
                ' gives seconds: 11.125 − 10.000 = 1.125. The graph therefore keeps the
                ' milliseconds that the table drops.
                Assert.Equal(1.125, (points(1).X - points(0).X) * 86400, 3)
                Assert.Equal("14:02:10", Date.FromOADate(points(0).X).ToString("HH:mm:ss"))
                .rdBack.PerformClick()
                Assert.True(.DataGridView1.Visible And Not .zg_recordview.Visible)
                .rdShowData.PerformClick()
                Assert.True(.DataGridView2.Visible And Not .DataGridView1.Visible)
                ' A double-click's second click lands on the detail grid's last row; later blocks keep all their events.
                .DataGridView1.CurrentCell = .DataGridView1.Rows(.DataGridView1.Rows.Count - 1).Cells(0)
                ' Row 0 is block 1. It must list all three of its events, converted as 812 →
                ' 1493.6 → 1494, 845 → 1553 and 871 → 1599.8 → 1600.
                .DataGridView2.CurrentCell = .DataGridView2.Rows(0).Cells(0)
                Rig.Raise(.DataGridView2, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
                Assert.Equal({"1|25/03/2026|09:15:00|1494|0.95", "2|25/03/2026|09:15:01|1553|0.95", "3|25/03/2026|09:15:02|1600|0.95"}, Rows(.DataGridView1))
            End With
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheShownBlockAndAllEvents()
        Using rig As New Rig(TwoBlocks)
            rig.Connect()
            With rig.Form
                ' The save comes after a round trip through the graph, so the block shown in the
                ' table is still the one exported.
                ShowBlock(rig.Form, 1)
                .rdShowGraph.PerformClick()
                .rdBack.PerformClick()
                ' Rig gives SaveAs to the next Save dialog only and then clears it, so it is set
                ' again before each save.
                rig.SaveAs = rig.PathOf("block.xls")
                .rdSaveEvents.PerformClick()
                ' The unit is still °C here, so the raw temperatures are written. Every line, the
                ' header included, ends with a tab.
                Assert.Equal({"      SR.NO" & vbTab & "            DATE" & vbTab & "            TIME" & vbTab & "    TEMPERATURE" & vbTab & "    EMMISSIVITY" & vbTab,
                              "1" & vbTab & "03/04/2026" & vbTab & "14:02:10" & vbTab & "1012" & vbTab & "0.88" & vbTab,
                              "2" & vbTab & "03/04/2026" & vbTab & "14:02:11" & vbTab & "1030" & vbTab & "0.88" & vbTab}, File.ReadAllLines(rig.PathOf("block.xls")))
                rig.SaveAs = rig.PathOf("all.xls")
                .rdSaveallEvents.PerformClick()
                ' The all-events file starts with an empty line, numbers the events 1 to 5 across
                ' all blocks, and adds each event's block number.
                Assert.Equal({"", "S/NO." & vbTab & "BLOCK NO." & vbTab & "DATE" & vbTab & "TIME" & vbTab & "TEMPERATURE" & vbTab & "EMISSIVITY" & vbTab,
                              "1" & vbTab & "1" & vbTab & "25/03/2026" & vbTab & "09:15:00" & vbTab & "812" & vbTab & "0.95" & vbTab,
                              "2" & vbTab & "1" & vbTab & "25/03/2026" & vbTab & "09:15:01" & vbTab & "845" & vbTab & "0.95" & vbTab,
                              "3" & vbTab & "1" & vbTab & "25/03/2026" & vbTab & "09:15:02" & vbTab & "871" & vbTab & "0.95" & vbTab,
                              "4" & vbTab & "3" & vbTab & "03/04/2026" & vbTab & "14:02:10" & vbTab & "1012" & vbTab & "0.88" & vbTab,
                              "5" & vbTab & "3" & vbTab & "03/04/2026" & vbTab & "14:02:11" & vbTab & "1030" & vbTab & "0.88" & vbTab}, File.ReadAllLines(rig.PathOf("all.xls")))
                ' Each export confirms with a message box, and Rig keeps the text of each one.
                Assert.Equal({"Data Exported In Excel File", "Data Exported In Excel File"}, rig.Messages)
            End With
        End Using
    End Sub

    <Fact>
    Public Sub ClearMemoryEmptiesTheDevice()
        Using rig As New Rig(TwoBlocks)
            rig.Connect()
            With rig.Form
                .rdClearMem.PerformClick()
                Assert.Equal("Memory Cleared Sucessfully", ._StatusbarText.Text)
                Assert.Equal("0", .lblNofEvents.Text)
                ' The label is blanked first, so the "0" after reconnecting can only come from
                ' reading the device again.
                .lblNofEvents.Text = ""
                rig.Connect()
                Assert.Equal("0", .lblNofEvents.Text)
            End With
        End Using
    End Sub

End Class
