' Reads a device's stored event records over a serial port, groups them into blocks, shows one
' block's readings as a table and a trend graph, exports that table as text, and checks framed
' replies. Readdata fills the shared EventRecords list and shows one summary row per run of
' same-block records in DataGridView2. readBlockWise then filters EventRecords by block number,
' fills DataGridView1 and rebuilds readTempArray and readTempArrayGraph. ViewOfflineGraph plots
' readTempArrayGraph, so it shows the block readBlockWise loaded last, and saveAsExcel writes out
' whatever DataGridView1 holds. Each record is a fixed-position string: hex temperature at
' characters 6-9, hex emissivity at 10-13, decimal time and date pairs at 14-25, hex block number
' at 26-29 and hex milliseconds at 30-33.
Option Compare Text

Imports System.IO.Ports
Imports System.IO
Imports System.Data.SqlClient
Imports ZedGraph
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.Math
Imports System.Drawing.Printing
Imports System.Threading

Partial Public Class frmHandHeld
	Inherits System.Windows.Forms.Form

	Private Sub Readdata()

		' Turns off the cross-thread check for every control in the process, so this routine can
		' update the progress bar and grids when run off the UI thread; each routine below sets it
		' again.
		Control.CheckForIllegalCrossThreadCalls = False
		Debug.Print(Now)
		ProgressBar1.Minimum = 0
		' Maximum comes from the label's text by implicit conversion, so it must be numeric and at
		' least NoOfEvents_Array(0), or setting Value past Maximum in the loop throws.
		ProgressBar1.Maximum = lblNofEvents.Text
		ProgressBar1.ForeColor = Color.Crimson
		' Step is 0, so PerformStep does not move the bar. Value is set to res + 1 after drawing,
		' and the drawn percentage counts the record just read: after the fifth of 10, 50% is drawn.
		ProgressBar1.Step = 0
		' NoOfEvents_Array(0) sets how many segments are read, as indexes 0 to N-1 at 19200 baud.
		' Each reply is appended to EventRecords, which readBlockWise later filters by block.
		For res As Integer = 0 To CInt(NoOfEvents_Array(0)) - 1
			Dim outstring As String = Read_Event_Record(cmd_ReadSegment31, res, BaudRate, DeviceAdd, ComPort)
			ProgressBar1.PerformStep()
			Dim progressPercent As Integer = CInt(Fix((res + 1) / ProgressBar1.Maximum * 100))
			Using progressGraphics As Graphics = ProgressBar1.CreateGraphics(), progressFont As New System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Regular)
				progressGraphics.DrawString(progressPercent.ToString() + "%", progressFont, System.Drawing.Brushes.Black, New PointF(ProgressBar1.Width / 2 - 10, ProgressBar1.Height / 2 - 7))
			End Using
			ProgressBar1.Value = res + 1

			EventRecords.Add(outstring)
		Next

		Dim readtable As DataTable
		Dim blockNo As Integer
		' Characters 26 to 29 of the last record, read as hex, give blockNo. A value of 0 or less
		' leaves blockNo at 0, so the If below is skipped and the table stays empty. The list
		' must hold at least one record or this index fails.
		If ConvertHexadecimalToDecimal((Mid(EventRecords(EventRecords.Count - 1), 26, 4))) > 0 Then
			blockNo = ConvertHexadecimalToDecimal((Mid(EventRecords(EventRecords.Count - 1), 26, 4)))
		End If

		readtable = New DataTable


		' All four columns are strings, so block numbers and counts are stored and sorted as text.
		readtable.Columns.Add("Block", System.Type.GetType("System.String"))
		readtable.Columns.Add("Start Time", System.Type.GetType("System.String"))
		readtable.Columns.Add("End Time", System.Type.GetType("System.String"))
		readtable.Columns.Add("No Of Events", System.Type.GetType("System.String"))

		Dim k As Integer
		k = 1
		' The first block is the first record's, which need not be block 1.
		If blockNo > 0 Then k = ConvertHexadecimalToDecimal((Mid(EventRecords(0), 26, 4)))
		If k <= blockNo Then
			Dim row2 As List(Of String) = New List(Of String)
			readtable.Rows.Add()
			For i As Integer = 0 To EventRecords.Count - 1
				' A record of block k extends row2 and rewrites the newest table row with row2's
				' first and last times and its count. A record of any other block starts a fresh
				' row2 and a new row, and k becomes its block.
				If CDbl(ConvertHexadecimalToDecimal((Mid(EventRecords(i), 26, 4)))) = k Then
					Debug.Print(EventRecords(i))
					row2.Add(EventRecords(i))


					Dim _bthr, _btmin, _btsec, _bDecSec, _bdate, _bmonth, _byear, _ethr, _etmin, _etsec, _eDecSec, _edate, _emonth, _eyear As String

					' Characters 14-15 are the hour, 16-17 the minute, 18-19 the day, 20-21 the
					' month, 22-23 a two-digit year and 24-25 the second, all decimal; 30-33 are
					' hex milliseconds. Start fields come from the run's first record, end fields
					' from its newest.
					_bthr = Mid(row2(0), 14, 2)
					_btmin = Mid(row2(0), 16, 2)
					_btsec = Mid(row2(0), 24, 2)
					_bDecSec = ConvertHexadecimalToDecimal(Mid(row2(0), 30, 4))


					_bdate = Mid(row2(0), 18, 2)
					_bmonth = Mid(row2(0), 20, 2)
					_byear = Mid(row2(0), 22, 2)

					_ethr = Mid(row2(row2.Count - 1), 14, 2)
					_etmin = Mid(row2(row2.Count - 1), 16, 2)
					_etsec = Mid(row2(row2.Count - 1), 24, 2)
					_eDecSec = ConvertHexadecimalToDecimal(Mid(row2(row2.Count - 1), 30, 4))


					_edate = Mid(row2(row2.Count - 1), 18, 2)
					_emonth = Mid(row2(row2.Count - 1), 20, 2)
					_eyear = Mid(row2(row2.Count - 1), 22, 2)


					' The year is prefixed with "20", so "24" becomes 2024, and hex "01F4" gives
					' 500 ms. A millisecond value over 999 or an invalid date makes DateTime
					' throw, and nothing here catches it. The format below drops the milliseconds.
					Dim dtb As New DateTime(CInt("20" & _byear), CInt(_bmonth), CInt(_bdate), CInt(_bthr), CInt(_btmin), CInt(_btsec), CInt(_bDecSec))
					Dim dte As New DateTime(CInt("20" & _eyear), CInt(_emonth), CInt(_edate), CInt(_ethr), CInt(_etmin), CInt(_etsec), CInt(_eDecSec))

					readtable.Rows(readtable.Rows.Count - 1)("Block") = k
					readtable.Rows(readtable.Rows.Count - 1)("Start Time") = dtb.ToString("dd/MM/yyyy HH:mm:ss")
					readtable.Rows(readtable.Rows.Count - 1)("End Time") = dte.ToString("dd/MM/yyyy HH:mm:ss")
					readtable.Rows(readtable.Rows.Count - 1)("No Of Events") = row2.Count

				Else
					' Only consecutive records are grouped. If block 2 reappears after block 3, it
					' gets a second row. In this branch the Block cell comes from the record
					' itself, and k changes only after the row is written.
					row2 = New List(Of String)
					row2.Add(EventRecords(i))
					readtable.Rows.Add()

					Dim bthr, btmin, btsec, bDecSec, bdate, bmonth, byear, ethr, etmin, etsec, eDecSec, edate, emonth, eyear As String

					bthr = Mid(row2(0), 14, 2)
					btmin = Mid(row2(0), 16, 2)
					btsec = Mid(row2(0), 24, 2)
					bDecSec = ConvertHexadecimalToDecimal(Mid(row2(0), 30, 4))


					bdate = Mid(row2(0), 18, 2)
					bmonth = Mid(row2(0), 20, 2)
					byear = Mid(row2(0), 22, 2)

					ethr = Mid(row2(row2.Count - 1), 14, 2)
					etmin = Mid(row2(row2.Count - 1), 16, 2)
					etsec = Mid(row2(row2.Count - 1), 24, 2)
					eDecSec = ConvertHexadecimalToDecimal(Mid(row2(row2.Count - 1), 30, 4))


					edate = Mid(row2(row2.Count - 1), 18, 2)
					emonth = Mid(row2(row2.Count - 1), 20, 2)
					eyear = Mid(row2(row2.Count - 1), 22, 2)

					Dim dtb As New DateTime(CInt("20" & byear), CInt(bmonth), CInt(bdate), CInt(bthr), CInt(btmin), CInt(btsec), CInt(bDecSec))
					Dim dte As New DateTime(CInt("20" & eyear), CInt(emonth), CInt(edate), CInt(ethr), CInt(etmin), CInt(etsec), CInt(eDecSec))

					readtable.Rows(readtable.Rows.Count - 1)("Block") = ConvertHexadecimalToDecimal((Mid(EventRecords(i), 26, 4)))
					readtable.Rows(readtable.Rows.Count - 1)("Start Time") = dtb.ToString("dd/MM/yyyy HH:mm:ss")
					readtable.Rows(readtable.Rows.Count - 1)("End Time") = dte.ToString("dd/MM/yyyy HH:mm:ss")
					readtable.Rows(readtable.Rows.Count - 1)("No Of Events") = row2.Count

					k = ConvertHexadecimalToDecimal((Mid(EventRecords(i), 26, 4)))
				End If

			Next


		End If

		' Leaves only the block summary visible, with the event option unchecked and disabled.
		Label5.Visible = True
		Label5.Text = "Double Click On block No to see Individual Block Data"
		ProgressBar1.Visible = False

		DataGridView2.Visible = True
		DataGridView1.Visible = False

		DataGridView2.DataSource = (readtable)
		DataGridView2.Columns(0).Width = 70
		DataGridView2.Columns(1).Width = 200
		DataGridView2.Columns(2).Width = 200
		DataGridView2.Columns(3).Width = 150

		DataGridView2.Columns("Block").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		DataGridView2.Columns("Start Time").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		DataGridView2.Columns("End Time").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		DataGridView2.Columns("No Of Events").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		rdShowEvents.Checked = False
		rdShowEvents.Enabled = False
		Debug.Print(Now)
	End Sub

	''' <summary>
	''' blockName is compared with each record's integer block number, which converts the string to
	''' a number: "3" matches block 3, and non-numeric text throws. Both readTemp lists are cleared
	''' first, so afterwards they hold only this block.
	''' </summary>
	Private Sub readBlockWise(ByRef blockName As String)
		readTempArray.Clear()
		readTempArrayGraph.Clear()
		Control.CheckForIllegalCrossThreadCalls = False

		Dim readdataAry As New List(Of String)

		Dim i As Integer = 0
		' Every record is scanned in input order, so all runs of the block are collected, unlike
		' the grouping in Readdata.
		While Not i > EventRecords.Count - 1
			If CInt(ConvertHexadecimalToDecimal((Mid(EventRecords(i), 26, 4)))) = blockName Then
				readdataAry.Add(EventRecords(i))
			End If

			i = i + 1
		End While

		Dim dtblock As New DataTable
		' The column names carry leading spaces as padding, and the same exact strings must be
		' used when indexing rows and grid columns below.
		dtblock.Columns.Add("      Sr.No", System.Type.GetType("System.String"))
		dtblock.Columns.Add("            Date", System.Type.GetType("System.String"))
		dtblock.Columns.Add("            Time", System.Type.GetType("System.String"))
		dtblock.Columns.Add("    Temperature", System.Type.GetType("System.String"))
		dtblock.Columns.Add("    Emmissivity", System.Type.GetType("System.String"))

		Dim j As Integer
		For j = 0 To readdataAry.Count - 1
			Dim HD_PV, HD_Emm As Double
			Dim shownTemp As String
			Dim min As String
			Dim hr As String
			Dim sec As String
			Dim bDecSec As String
			Dim _bdate As String
			Dim _bmonth As String
			Dim _byear As String
			' "0190" gives 400 - 273 = 127 for temperature, and "03B6" gives 950 / 1000 = 0.95 for
			' emissivity.
			HD_PV = ConvertHexadecimalToDecimal(Mid(readdataAry(j), 6, 4)) - 273
			HD_Emm = ConvertHexadecimalToDecimal(Mid(readdataAry(j), 10, 4)) / 1000
			' The shown temperature stays 0 when the reading is 0 or below, or when
			' Flag_PortErr_PyrometerErrCode is set. In Fahrenheit mode it is converted and rounded
			' by CInt: 127 gives 260.6, shown as 261.
			shownTemp = 0
			If Val(HD_PV) > 0 Then
				If Not Flag_PortErr_PyrometerErrCode Then
					If Unit_Array(DevIndx) = deg + Unit_F Then
						shownTemp = CInt(HD_PV * (9 / 5) + 32)
					Else
						shownTemp = HD_PV
					End If
				End If
			End If

			hr = Mid(readdataAry(j), 14, 2)
			min = Mid(readdataAry(j), 16, 2)
			sec = Mid(readdataAry(j), 24, 2)
			Debug.Print(Mid(readdataAry(j), 30, 4))
			bDecSec = ConvertHexadecimalToDecimal(Mid(readdataAry(j), 30, 4))
			Debug.Print(bDecSec)
			_bdate = Mid(readdataAry(j), 18, 2)
			_bmonth = Mid(readdataAry(j), 20, 2)
			_byear = Mid(readdataAry(j), 22, 2)

			' Built the same way as in Readdata, with the same limits on the date fields and
			' milliseconds.
			Dim dtb As New DateTime(CInt("20" & _byear), CInt(_bmonth), CInt(_bdate), CInt(hr), CInt(min), CInt(sec), CInt(bDecSec))


			Dim Day As String = dtb.ToString("dd/MM/yyyy")
			Dim time As String = dtb.ToString("HH:mm:ss")
			Dim timeforgraph As String = dtb.ToString("HH:mm:ss.fff")

			' Both lists hold star-separated fields: serial number counting from 1, date, time,
			' temperature, emissivity. The graph copy keeps milliseconds in the time and ends with
			' a comma, not a star, so its fifth field reads like "0.95,". ViewOfflineGraph uses
			' only fields 2 and 3.
			readTempArray.Add(CStr(j + 1) & "*" & Day & "*" & time & "*" & shownTemp & "*" & CStr(HD_Emm) & "*")

			readTempArrayGraph.Add(CStr(j + 1) & "*" & Day & "*" & timeforgraph & "*" & shownTemp & "*" & CStr(HD_Emm) & ",")

		Next

		' The grid is filled by splitting readTempArray again, so it shows times to the second.
		' The loop reuses i from the scan above.
		For i = 0 To readTempArray.Count - 1

			Dim columns() As String = Split(readTempArray(i), "*")


			dtblock.Rows.Add()

			dtblock.Rows(dtblock.Rows.Count - 1)("      Sr.No") = columns(0)
			dtblock.Rows(dtblock.Rows.Count - 1)("            Date") = columns(1)
			dtblock.Rows(dtblock.Rows.Count - 1)("            Time") = columns(2)
			dtblock.Rows(dtblock.Rows.Count - 1)("    Temperature") = columns(3)
			dtblock.Rows(dtblock.Rows.Count - 1)("    Emmissivity") = columns(4)

		Next

		DataGridView1.Visible = True
		DataGridView1.DataSource = dtblock

		DataGridView1.Columns("      Sr.No").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		DataGridView1.Columns("            Date").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		DataGridView1.Columns("            Time").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		DataGridView1.Columns("    Emmissivity").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		DataGridView1.Columns("    Temperature").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		' Widths are set by position, so they follow the column order of dtblock.
		DataGridView1.Columns(0).Width = 50
		DataGridView1.Columns(1).Width = 150
		DataGridView1.Columns(2).Width = 150
		DataGridView1.Columns(3).Width = 120
		DataGridView1.Columns(4).Width = 100
	End Sub

	''' <summary>
	''' Plots the block last loaded by readBlockWise as temperature against time in zg_recordview.
	''' The pane OfflinePane and the shared point list zg1_list1 are both cleared before new points
	''' are added.
	''' </summary>
	Private Sub ViewOfflineGraph()
		Control.CheckForIllegalCrossThreadCalls = False

		Dim Chmin As Object, Chmax As Object

		Dim lineItem As LineItem = Nothing
		Dim ListAmpArray As New ArrayList
		Dim ListTimeArray As New ArrayList
		Dim unit As String = cmbUnit.SelectedItem.ToString()
		ChMin_Array.Clear()
		ChMax_Array.Clear()
		FullRowArray.Clear()
		ListAmpArray.Clear()
		ListTimeArray.Clear()

		Try
			For i As Integer = 0 To readTempArrayGraph.Count - 1
				Dim columns() As String = Split(readTempArrayGraph(i), "*")
				ListAmpArray.Add(columns(3))
				ListTimeArray.Add(columns(2))
			Next
		Catch ex As Exception
			MessageBox.Show("File is being used by data logging process, Close the SW and Try Again")
		End Try

		zg1_list1.Clear()
		Dim time As DateTime
		Dim j As Long
		While j <= ListTimeArray.Count - 1
			' TimeValue keeps only the time of day, so records from different dates land on the
			' same day of the date axis.
			time = TimeValue(ListTimeArray(j))
			zg1_list1.Add(time.ToOADate, CDbl(ListAmpArray(j)))
			j = j + 1
		End While
		' These are stored after the clear above, so ChMin_Array and ChMax_Array start with this
		' block's range.
		Chmax = GetMax(ListAmpArray)
		Chmin = GetMin(ListAmpArray)

		ChMin_Array.Add(Chmin)
		ChMax_Array.Add(Chmax)

		OfflinePane.Y2Axis.IsVisible = True
		OfflinePane.CurveList.Clear()
		' Two or more points draw a plain red line. A single point gets a star symbol so it can be
		' seen. With no points, no curve is added and the pane stays empty.
		If zg1_list1.Count > 1 Then
			OfflinePane.CurveList.Clear()
			lineItem = OfflinePane.AddCurve("", zg1_list1, Color.Red, ZedGraph.SymbolType.None)
		ElseIf zg1_list1.Count = 1 Then
			OfflinePane.CurveList.Clear()
			lineItem = OfflinePane.AddCurve("", zg1_list1, Color.Red, ZedGraph.SymbolType.Star)
		End If


		OfflinePane.XAxis.Type = AxisType.Date

		OfflinePane.YAxis.Title.Text = "Temperature" & "/" & unit
		OfflinePane.XAxis.Scale.Format = "HH:mm:ss:fff"
		OfflinePane.Y2Axis.Scale.FontSpec.FontColor = Color.Black
		OfflinePane.Y2Axis.Title.FontSpec.FontColor = Color.Black
		OfflinePane.Y2Axis.MajorTic.IsOpposite = False
		OfflinePane.Y2Axis.MinorTic.IsOpposite = False
		OfflinePane.Y2Axis.Scale.IsVisible = False
		OfflinePane.Y2Axis.MajorGrid.IsVisible = True
		OfflinePane.Y2Axis.Scale.Align = AlignP.Inside

		zg_recordview.GraphPane.Fill.Color = Color.FromArgb(color4(0), color4(1), color4(2))
		OfflinePane.Chart.Fill = New Fill(Color.FromArgb(color4(0), color4(1), color4(2)))
		zg_recordview.IsShowHScrollBar = True
		zg_recordview.IsShowVScrollBar = True
		zg_recordview.IsAutoScrollRange = True
		zg_recordview.IsScrollY2 = True
		' AxisChange recomputes the scales from the new curve before Invalidate repaints, and the
		' two helper calls then adjust scaling for the offline trend.
		zg_recordview.AxisChange()
		zg_recordview.Invalidate()
		Set_Graph_Auto_Scale_OfflineTrend()
		FitToScale_offlinetrend()
		ListAmpArray.Clear()
		Dev1_Time_Array.Clear()
	End Sub

	''' <summary>
	''' Copies DataGridView1 into a new table and writes it as tab-separated text to a file the user
	''' picks. When the grid has no rows, this only unchecks rdSaveEvents.
	''' </summary>
	Private Sub saveAsExcel()
		Dim userfilename As String = ""

		If DataGridView1.Rows.Count > 0 Then
			Try
				Dim RecordView As New DataTable
				For Each DatagridCol As DataGridViewColumn In DataGridView1.Columns

					' Header texts keep the grid's padding spaces, so the written headers do too.
					RecordView.Columns.Add(DatagridCol.HeaderText, DatagridCol.ValueType)

				Next
				For Each datarow As DataGridViewRow In DataGridView1.Rows


					RecordView.Rows.Add()
					For Each datacell As DataGridViewCell In datarow.Cells
						' Every cell is copied as its ToString text.
						RecordView.Rows(RecordView.Rows.Count - 1).Item(datacell.ColumnIndex) = datacell.Value.ToString


					Next

				Next

				' A cancelled dialog ends the export with no file and no message. Any error while
				' writing is shown.
				Using dialog As SaveFileDialog = New SaveFileDialog()
					dialog.Title = "Save As" ' your desired title of the dialog
					dialog.OverwritePrompt = True
					' userfilename is still empty at this point, so the suggested name is "Block"
					' followed by BlockName.
					dialog.FileName = userfilename & "Block" & BlockName
					dialog.AddExtension = True
					' after the user press save this code will write the info to the file
					If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
						userfilename = dialog.FileName
					Else
						Exit Try
					End If
				End Using

				' The file is written at the chosen path as given. Each header is uppercased, and
				' every field, including the last one on a line, is followed by a tab.
				Dim sw As New System.IO.StreamWriter(userfilename)

				Dim k As Integer
				For k = 0 To RecordView.Columns.Count - 1

					sw.Write(RecordView.Columns.Item(k).ToString.ToUpper & vbTab)
				Next

				sw.WriteLine()

				For i As Integer = 0 To RecordView.Rows.Count - 1

					For j As Integer = 0 To RecordView.Columns.Count - 1
						If Not RecordView.Rows(i).Item(j) Is Nothing Then
							sw.Write(Convert.ToString(RecordView.Rows(i).Item(j)) & vbTab)
						Else
							sw.Write(vbTab)
						End If

					Next
					sw.WriteLine()


				Next

				sw.Close()
				MsgBox("Data Exported In Excel File")

			Catch ex As Exception
				MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
			End Try
		End If
		' Runs whether the export succeeded, failed, was cancelled or had no rows.
		rdSaveEvents.Checked = False
	End Sub

	''' <summary>
	''' Returns True only for a reply that starts with STX, has ETX as its third-last character and
	''' ends with two characters matching the checksum. A reply not starting with STX, a mismatch,
	''' or an InvalidCastException or ArgumentException leaves the default False. It also sets the
	''' shared FindEtxPos and strChkSum_RecdString.
	''' </summary>
	Function CheckMeterReceivedData(ByVal strRecdStr) As Boolean
		strSTX = &H2
		strETX = &H3
		strACK = &H6
		strNAK = &HF

		Dim lngStxPos As Integer
		Dim strRecdData As String

		If Mid(strRecdStr, 1, 1) = Chr(strSTX) Then
			Try
				If Mid(strRecdStr, Len(strRecdStr) - 2, 1) = Chr(strETX) Then
					FindEtxPos = InStr(strRecdStr, Chr(strETX))
					lngStxPos = InStr(strRecdStr, Chr(strSTX))
					' lngStxPos is 1 here, so this takes the characters between STX and ETX. For
					' STX "AB12" ETX "C4", ETX is at position 6 and the data is Mid(s, 2, 4) =
					' "AB12".
					strRecdData = Mid(strRecdStr, lngStxPos + 1, FindEtxPos - 2)
					If Mid(strRecdData, 1, 1) = Chr(strSTX) Then
						strRecdData = Mid(strRecdData, 2, Len(strRecdData))
					End If
					Dim hexData As String = HexString(strRecdData)
					' The expected checksum is the second and third hex digits of totstrvalue + 3,
					' read after HexString runs: 0x1A5 gives "1A5" and so "A5". It is compared
					' with the two characters after ETX.
					strChkSum_RecdString = Mid(Hex(totstrvalue + 3), 2, 2)
					If strChkSum_RecdString = Mid(strRecdStr, FindEtxPos + 1, 2) Then
						CheckMeterReceivedData = True
					Else
						CheckMeterReceivedData = False
					End If
				Else
					If Mid(strRecdStr, 1, 1) = Chr(strNAK) Then
						CheckMeterReceivedData = False
					End If
				End If
			Catch ex As InvalidCastException
			Catch ex As ArgumentException
			End Try
		End If

	End Function


	''' <summary>
	''' True only when the first character is ACK (0x06). An empty string or any other first
	''' character gives False. It resets the same control-byte fields as CheckMeterReceivedData.
	''' </summary>
	Function CheckAcknowledgement(ByVal strRecdStr As String) As Boolean

		strSTX = &H2
		strETX = &H3
		strACK = &H6
		strNAK = &HF

		If Mid(strRecdStr, 1, 1) = Chr(strACK) Then
			CheckAcknowledgement = True
		Else
			CheckAcknowledgement = False
		End If
		Exit Function

	End Function

End Class
