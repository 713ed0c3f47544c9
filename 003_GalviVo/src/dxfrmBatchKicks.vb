' Lets the user review and correct the data start and fluid kick markers of every shot the main
' grid marks as selected, then writes the corrections into the shot files and back into the main
' grid. PopulateGrid copies the selected main rows into the private BatchData table and records
' each one's main row index. Focusing a batch row loads that shot's file, builds the raw,
' start-kick filtered and auto-averaged traces in SignalTrace, and plots them on a full chart and
' a scrolling strip chart; the shot shown before it moves to a second strip chart for comparison.
' Clicks on the strip chart move the fluid kick, recompute the return time and mark the batch row
' MODIFIED, and the return-times graph is redrawn from the batch rows. Accept rewrites only
' MODIFIED shots and Cancel discards everything; both only hide the form and set DialogResult.
' Chart Tag properties carry the displayed row handles between methods, and ShotSampleRate must be
' set before any marker is turned into a time.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DravoTec.WinForms
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Public Class dxfrmBatchKicks
    ''' <summary>
    ''' Set by any strip chart edit and by a load whose markers differ from the stored ones; Accept
    ''' reads it to skip saving when nothing changed, and Cancel reads it to ask before discarding.
    ''' Friend, so the caller can read it after the form hides.
    ''' </summary>
    Friend boolDataModified As Boolean = False

    ''' <summary>
    ''' Working trace of the shot last loaded: its sample arrays plus DataStart and FluidKick as
    ''' sample indexes and ReturnTime in seconds. Each load overwrites it, which is why
    ''' DisplaySelectedShotBK plots the outgoing shot from it before loading the next one.
    ''' </summary>
    Private SignalTrace As modViewSignals.structAcousticSignal = Nothing
    ''' <summary>
    ''' The header's SampleRate divided by 1000; every marker is turned into a chart X value by
    ''' dividing its sample index by this, so scrolling code checks it is above zero first.
    ''' </summary>
    Private ShotSampleRate As Single
    ''' <summary>
    ''' One row per selected main-grid shot, bound to GridControlBatch. Every column is created
    ''' read-only, so code that writes markers unlocks the four marker columns, writes, and locks
    ''' them again.
    ''' </summary>
    Private BatchData As DataTable
    Private MainGridView As GridView
    ''' <summary>
    ''' Joined to each FILE NAME by plain string concatenation, so it has to end with a path
    ''' separator for the shot file to be found.
    ''' </summary>
    Private FileFolderPathName As String = ""

    ''' <summary>
    ''' Takes the main grid view whose SELECTED rows are edited here and later written back to, and
    ''' the folder holding the shot files.
    ''' </summary>
    Public Sub New(ByRef gv As GridView, ByVal strFolderPath As String)
        InitializeComponent()
        MainGridView = gv
        FileFolderPathName = strFolderPath
    End Sub

    Private Function DisplaySelectedShotBK(ByRef GridViewBatch As DevExpress.XtraGrid.Views.Grid.GridView) As DialogResult
        ' existing row selected...perform like click on row
        If Me.cfxStripChart.Tag = GridViewBatch.FocusedRowHandle Then
            Exit Function
        End If

        ' Before SignalTrace is overwritten, the shot still held in it is redrawn on the
        ' comparison chart, labelled from its own batch row (UWI, time, notes), and its Tag takes
        ' over the outgoing row handle.
        If GridViewBatch.IsDataRow(CType(Me.cfxStripChart.Tag, Integer)) Then
            ' set currently displaying shot 
            Me.cfxStripChartOther.Tag = Me.cfxStripChart.Tag
            With GridViewBatch.GetDataRow(CType(Me.cfxStripChart.Tag, Integer))
                Dim strLabel As String
                Dim strSubLabel As String
                Dim strSubSubLabel As String
                strLabel = .Item("U.W.I.")
                strSubLabel = String.Format("{0:yyyy-MMM-dd  HH:mm:ss}", .Item("DATE - TIME"))
                strSubSubLabel = .Item("NOTES")
                If Me.PlotStripChartBK(Me.cfxStripChartOther, Me.SignalTrace, strLabel, strSubLabel, strSubSubLabel, Me.ShotSampleRate) Then
                    ' The two custom grid lines are copied from the main strip chart, which still
                    ' shows the outgoing shot, so the comparison chart shows the same marker
                    ' positions.
                    Me.cfxStripChartOther.AxisX.CustomGridLines(0).Value = Me.cfxStripChart.AxisX.CustomGridLines(0).Value
                    Me.cfxStripChartOther.AxisX.CustomGridLines(1).Value = Me.cfxStripChart.AxisX.CustomGridLines(1).Value
                    ' The window is the kick time plus or minus 0.75, clipped to 0 and 30; e.g. a
                    ' kick at sample 4000 with a rate of 8000 gives 0.5, so the view opens from 0
                    ' to 1.25.
                    If Me.ShotSampleRate > 0 Then Me.cfxStripChartOther.AxisX.SetScrollView(Math.Max(0, Me.SignalTrace.FluidKick / Me.ShotSampleRate - 0.75), Math.Min(30, Me.SignalTrace.FluidKick / Me.ShotSampleRate + 0.75))
                    ' This panel is hidden at load and is shown once there is an outgoing shot to
                    ' compare against.
                    Me.SplitContainerControl3.Panel2.Visible = True
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Unable to show shot signal!", "An error occurred!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                    ' The function returns DialogResult.None, its default value, and the newly
                    ' focused shot is not loaded.
                    Exit Function
                End If
            End With
        End If

        ' display shot row
        DisplaySelectedShotBK = DialogResult.Cancel
        ' Both conditions are always evaluated because And does not short-circuit; a group row or
        ' a grid without columns loads nothing and the result stays Cancel.
        If GridViewBatch.IsDataRow(GridViewBatch.FocusedRowHandle) And GridViewBatch.Columns.Count > 0 Then
            ' display image
            Dim shot As New modAnalysisInfo.ShotFileInfo_type()
            shot.FileName = FileFolderPathName & GridViewBatch.GetFocusedRowCellValue(GridViewBatch.Columns("FILE NAME"))
            Dim byteshot() As Byte
            Dim strError As String = ""
            ' IsValidFileNRT hands back the file bytes and fills strError; only non-empty bytes
            ' with no error text are parsed, and each failing branch shows strError in a warning.
            byteshot = modShotFile.IsValidFileNRT(shot.FileName, strError)
            If Not byteshot Is Nothing Then
                If byteshot.Length > 0 And strError.Length = 0 Then
                    modShotFile.ParseFileBytes(byteshot, shot, True)

                    ' A modeless progress form owned by this form, with its progress bar hidden;
                    ' the Refresh and DoEvents calls let it paint before the long trace work
                    ' blocks the UI thread.
                    Dim pf As GalviVo.dxfrmProgress
                    pf = New GalviVo.dxfrmProgress
                    pf.lcProgressMessage.Text = "Loading Shot Information..."
                    pf.lcSubMessage.Text = ""
                    pf.pbcShowProgress.Visible = False
                    Application.DoEvents()
                    pf.Refresh()
                    pf.Show(Me)
                    pf.Refresh()
                    Application.DoEvents()


                    ' Example: a header SampleRate of 8000 gives 8, so a marker at sample 12 is
                    ' drawn at 12 / 8 = 1.5.
                    Me.ShotSampleRate = CType(shot.ShotHeader.SampleRate, Single) / 1000
                    ' A MODIFIED batch row already holds this session's edits, and those take
                    ' priority over the markers stored in the file.
                    If GridViewBatch.GetFocusedRowCellValue(GridViewBatch.Columns("MODIFIED")) = True Then
                        Me.SignalTrace.DataStart = GridViewBatch.GetFocusedRowCellValue(GridViewBatch.Columns("START OF DATA"))
                        Me.SignalTrace.FluidKick = GridViewBatch.GetFocusedRowCellValue(GridViewBatch.Columns("FLUID KICK"))
                        Me.SignalTrace.ReturnTime = GridViewBatch.GetFocusedRowCellValue(GridViewBatch.Columns("RETURN TIME"))
                    Else
                        Me.SignalTrace.DataStart = shot.AnalysisInfo.DataStart
                        Me.SignalTrace.FluidKick = shot.AnalysisInfo.FluidKick
                        Me.SignalTrace.ReturnTime = shot.AnalysisInfo.ReturnTime
                    End If

                    ' save original settings
                    Dim iDataStart As Integer = Me.SignalTrace.DataStart
                    Dim iFluidKick As Integer = Me.SignalTrace.FluidKick
                    Dim iReturnTime As Double = Me.SignalTrace.ReturnTime

                    ' display shot
                    Me.DisplayShotSignalBK(shot.DataSamples, pf, shot.ShotHeader)

                    ' check for change in auto-detect settings
                    If GridViewBatch.GetFocusedRowCellValue(GridViewBatch.Columns("MODIFIED")) = False Then
                        If iDataStart <> Me.SignalTrace.DataStart Or iFluidKick <> Me.SignalTrace.FluidKick Or iReturnTime <> Me.SignalTrace.ReturnTime Then
                            ' The columns were created read-only in InitData; they are unlocked
                            ' only for these writes.
                            Me.BatchData.Columns("MODIFIED").ReadOnly = False
                            Me.BatchData.Columns("START OF DATA").ReadOnly = False
                            Me.BatchData.Columns("FLUID KICK").ReadOnly = False
                            Me.BatchData.Columns("RETURN TIME").ReadOnly = False
                            With GridViewBatch.GetDataRow(GridViewBatch.FocusedRowHandle)
                                .Item("MODIFIED") = True
                                .Item("START OF DATA") = Me.SignalTrace.DataStart
                                .Item("FLUID KICK") = Me.SignalTrace.FluidKick
                                .Item("RETURN TIME") = Me.SignalTrace.ReturnTime
                            End With
                            Me.BatchData.Columns("MODIFIED").ReadOnly = True
                            Me.BatchData.Columns("START OF DATA").ReadOnly = True
                            Me.BatchData.Columns("FLUID KICK").ReadOnly = True
                            Me.BatchData.Columns("RETURN TIME").ReadOnly = True
                            ' The graph is rebuilt from the batch rows so the new return time
                            ' appears at once.
                            Me.UpdateReturnTimesGraph(Me.cfxGraph, GridViewBatch)
                            Me.boolDataModified = True
                        End If
                    End If

                    ' When a comparison shot exists (Tag 0 or above), the Synchronize button
                    ' copies its scroll position to the main strip chart so both show the same
                    ' window; otherwise the strip chart centres on the new kick.
                    If Me.cfxStripChartOther.Tag >= 0 Then
                        Me.bbiSynchronize.PerformClick()
                    Else
                        If Me.ShotSampleRate > 0 Then Me.cfxStripChart.AxisX.SetScrollView(Math.Max(0, Me.SignalTrace.FluidKick / Me.ShotSampleRate - 0.75), Math.Min(30, Me.SignalTrace.FluidKick / Me.ShotSampleRate + 0.75))
                    End If

                    ' set new currently displaying shot
                    Me.cfxFull.Tag = GridViewBatch.FocusedRowHandle
                    Me.cfxStripChart.Tag = GridViewBatch.FocusedRowHandle
                    With Me.cfxGraph
                        Dim i As Integer
                        For i = 0 To .Points.Count - 1
                            If .Points(0, i).Tag = Me.cfxStripChart.Tag Then
                                .AxisX.CustomGridLines(0).Value = .Data.X(0, i)
                                Exit For
                            End If
                        Next
                    End With

                    ' The progress form is closed and disposed on this success path only.
                    pf.Close()
                    pf.Dispose()
                    GC.Collect()
                    Application.DoEvents()
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(strError, "Mark Fluid Kicks - Unable to Display!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(strError, "Mark Fluid Kicks - Unable to Display!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds the traces into SignalTrace, plots them, places the marker lines and applies the
    ''' option check boxes. Series 0, 1 and 2 are the raw, start-kick filtered and auto-averaged
    ''' traces, the order in which both plot functions fill them. When the trace build fails nothing
    ''' is plotted and no message is shown; when a plot fails a warning is shown.
    ''' </summary>
    Private Sub DisplayShotSignalBK(ByVal DataSamples() As Integer, ByVal pf As GalviVo.dxfrmProgress, ByVal ShotHeader As modAcousticShot.ShotHeader_Type)
        Dim strErrorMessage As String = ""

        pf.lcProgressMessage.Text = String.Format("Preparing data...")
        pf.Refresh()
        Application.DoEvents()

        ' The shared SignalTrace field is passed ByRef, so the traces and any detected markers
        ' land directly in the form's state.
        If GetAcousticSignalBK(DataSamples, Me.ShotSampleRate, Me.SignalTrace, strErrorMessage, pf) Then
            pf.lcProgressMessage.Text = String.Format("Plotting charts...")
            Application.DoEvents()

            ' Both plots always run because And does not short-circuit. The full chart is titled
            ' with the well name and UWI, the strip chart with the shot time and notes.
            If Me.PlotFullChartBK(Me.cfxFull, Me.SignalTrace, ShotHeader.Well.Name, ShotHeader.Well.UWI, "", Me.ShotSampleRate) And Me.PlotStripChartBK(Me.cfxStripChart, Me.SignalTrace, String.Format("{0:yyyy-MMM-dd  HH:mm:ss}", ShotHeader.Time.DateTime), ShotHeader.DataHeader.Notes, "", Me.ShotSampleRate) Then
                pf.lcProgressMessage.Text = String.Format("Complete!")
                pf.Refresh()
                Application.DoEvents()

                ' Run after plotting so the lines and labels reflect markers GetAcousticSignalBK
                ' may just have set; it also recomputes SignalTrace.ReturnTime, which
                ' DisplaySelectedShotBK then compares with its saved copy.
                Me.UpdateMarkersLabelsBK()

                ' The check boxes are reapplied after each load, so a new shot keeps the current
                ' display options.
                Me.cfxFull.Series(0).Visible = Me.ceditViewRawSignal.Checked
                Me.cfxStripChart.Series(0).Visible = Me.ceditViewRawSignal.Checked
                Me.cfxStripChartOther.Series(0).Visible = Me.ceditViewRawSignal.Checked
                Me.cfxFull.Series(1).Visible = Me.ceditViewStartKickFilter.Checked
                Me.cfxStripChart.Series(1).Visible = Me.ceditViewStartKickFilter.Checked
                Me.cfxStripChartOther.Series(1).Visible = Me.ceditViewStartKickFilter.Checked
                Me.cfxFull.Series(2).Visible = Me.ceditViewAveragedData.Checked
                Me.cfxStripChart.Series(2).Visible = Me.ceditViewAveragedData.Checked
                Me.cfxStripChartOther.Series(2).Visible = Me.ceditViewAveragedData.Checked
                Me.cfxFull.Antialiasing = Me.ceditAntiAliasing.Checked
                Me.cfxStripChart.Antialiasing = Me.ceditAntiAliasing.Checked
                Me.cfxStripChartOther.Antialiasing = Me.ceditAntiAliasing.Checked
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Unable to show shot signal!", "An error occurred!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            End If
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Moves the grid lines titled "Data Start" and "Fluid Kick" on the full and strip charts to
    ''' their marker times, found by their Text, rewrites the three labels and recomputes
    ''' ReturnTime. Lines with any other text are left alone. Example: DataStart 400 at a rate of
    ''' 8000 is drawn at 0.05.
    ''' </summary>
    Private Sub UpdateMarkersLabelsBK()
        Dim cgl As CustomGridLine

        With Me.cfxFull
            For Each cgl In .AxisX.CustomGridLines
                If cgl.Text = "Data Start" Then
                    cgl.Value = Me.SignalTrace.DataStart / Me.ShotSampleRate
                ElseIf cgl.Text = "Fluid Kick" Then
                    cgl.Value = Me.SignalTrace.FluidKick / Me.ShotSampleRate
                End If
            Next
        End With

        With Me.cfxStripChart
            For Each cgl In .AxisX.CustomGridLines
                Select Case cgl.Text
                    Case "Data Start"
                        cgl.Value = Me.SignalTrace.DataStart / Me.ShotSampleRate
                    Case "Fluid Kick"
                        cgl.Value = Me.SignalTrace.FluidKick / Me.ShotSampleRate
                End Select
            Next
        End With

        Me.lcStartTime.Text = "Data Start @ " & String.Format("{0:0.0###}", Me.SignalTrace.DataStart / Me.ShotSampleRate)
        Me.lcKickTime.Text = "Fluid Kick @ " & String.Format("{0:0.0###}", Me.SignalTrace.FluidKick / Me.ShotSampleRate)

        ' When the kick is not after the start, ReturnTime is 0.
        If Me.SignalTrace.FluidKick > Me.SignalTrace.DataStart Then
            ' Example: DataStart 400, FluidKick 12400, rate 8000 gives (12400 - 400) / 8000 = 1.5,
            ' rounded to four decimals.
            Me.SignalTrace.ReturnTime = Math.Round((Me.SignalTrace.FluidKick - Me.SignalTrace.DataStart) / Me.ShotSampleRate, 4)
            Me.lcReturnTime.Text = "Return Time = " & String.Format("{0:0.0###}", Me.SignalTrace.ReturnTime) & " second(s)"
        Else
            Me.SignalTrace.ReturnTime = 0.0
            Me.lcReturnTime.Text = "Return Time = 0.0 second(s)"
        End If
    End Sub

    ''' <summary>
    ''' A plain left click on the full chart moves the strip chart's window to be centred on the
    ''' clicked X while keeping its width; any held ALT, Shift or Ctrl key makes the click do
    ''' nothing.
    ''' </summary>
    Private Sub cfxFull_MouseClick(ByVal sender As Object, ByVal e As DravoTec.WinForms.HitTestEventArgs) Handles cfxFull.MouseClick
        Dim dblClicked As Double
        Dim dblMin As Double
        Dim dblMax As Double

        If Not My.Computer.Keyboard.AltKeyDown And Not My.Computer.Keyboard.ShiftKeyDown And Not My.Computer.Keyboard.CtrlKeyDown Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                dblClicked = Me.cfxFull.AxisX.PixelToValue(e.X)
                Select Case e.HitType
                    Case HitType.Background, HitType.ChartArea, HitType.DrawPoints, HitType.Lines, HitType.MariaLabel, HitType.MariaLegend, HitType.Series
                        ' The current strip chart window is read only to learn its width.
                        Me.cfxStripChart.AxisX.GetScrollView(dblMin, dblMax)
                        Dim dblx1 As Double
                        Dim dblx2 As Double
                        ' A window that would start below 0 is shifted to start at 0. Example with
                        ' a width of 1.5: a click at 0.5 gives 0 to 1.5, and a click at 4 gives
                        ' 3.25 to 4.75.
                        If dblClicked - (dblMax - dblMin) / 2 < 0 Then
                            dblx1 = 0
                            dblx2 = 0 + (dblMax - dblMin)
                        Else
                            dblx1 = dblClicked - (dblMax - dblMin) / 2
                            dblx2 = dblClicked + (dblMax - dblMin) / 2
                        End If
                        Me.cfxStripChart.AxisX.SetScrollView(dblx1, dblx2)
                End Select
            End If
        End If
    End Sub

    Private Sub bbiCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        ' With no edits the form is dismissed at once; otherwise a No answer leaves it open with
        ' its edits intact.
        If Me.boolDataModified Then
            Dim dr As System.Windows.Forms.DialogResult

            dr = DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you wish to Cancel and lose all changes?", "Mark Fluid Kicks", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question)
            If dr = Windows.Forms.DialogResult.Yes Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                ' Hide keeps the form alive so the caller can still read it; FormClosing does not
                ' run here, so settings are not saved at this point.
                Me.Hide()
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Writes every MODIFIED batch row's markers into its shot file and, when that succeeds, into
    ''' the linked main grid row. Without edits it just returns OK.
    ''' </summary>
    Private Sub bbiAccept_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAccept.ItemClick
        If Not Me.boolDataModified Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Hide()
            Exit Sub
        End If

        Dim intCount As Integer = Me.GridViewBatch.DataRowCount
        ' An abortable progress form whose bar runs from 0 to the number of batch rows.
        Dim pf As GalviVo.dxfrmProgress = New GalviVo.dxfrmProgress
        pf.sbtnAbort.Visible = True
        pf.picWait.Image = My.Resources.wormcogs
        pf.lcProgressMessage.Text = "Saving changes for modified shots..."
        pf.lcSubMessage.Text = ""
        pf.pbcShowProgress.Properties.Minimum = 0
        pf.pbcShowProgress.Properties.Maximum = intCount
        pf.pbcShowProgress.Position = 0
        Application.DoEvents()
        pf.Show(Me)
        pf.Refresh()
        Application.DoEvents()

        ' The stopwatch only feeds the elapsed-seconds line of the progress form.
        With New Stopwatch
            Dim intRowsProcessed As UInt16
            Dim i As Integer
            Dim dtStart As DateTime

            .Reset()
            .Start()
            intRowsProcessed = 0
            dtStart = Now
            ' Every batch row is visited so the bar advances once per row, but files are written
            ' only for rows flagged MODIFIED.
            For i = 0 To Me.GridViewBatch.DataRowCount - 1
                If Me.GridViewBatch.IsDataRow(i) Then
                    Dim dr1 As DataRow
                    Dim dr2 As DataRow
                    Dim iMainGridCurrentRow As Integer

                    dr1 = Me.GridViewBatch.GetDataRow(i)
                    intRowsProcessed += 1
                    If dr1.Item("MODIFIED") = True Then
                        ' GRID ROW is the main view row index PopulateGrid stored for this shot,
                        ' and it selects the main row to update.
                        iMainGridCurrentRow = dr1.Item("GRID ROW")
                        ' A file that cannot be read or rewritten is reported, and its main grid
                        ' row keeps its values.
                        If Me.UpdateShotDataBK(Me.FileFolderPathName & dr1.Item("FILE NAME"), dr1.Item("START OF DATA"), dr1.Item("FLUID KICK"), dr1.Item("RETURN TIME")) Then
                            dr2 = Me.MainGridView.GetDataRow(iMainGridCurrentRow)
                            dr2.Item("START OF DATA") = dr1.Item("START OF DATA")
                            dr2.Item("FLUID KICK") = dr1.Item("FLUID KICK")
                            dr2.Item("RETURN TIME (seconds)") = dr1.Item("RETURN TIME")
                            ' The caliper and velocity counts are zeroed here, as UpdateShotDataBK
                            ' zeroed them in the file, so the grid and the file agree.
                            dr2.Item("FIXED CALLIPER COUNT") = 0
                            dr2.Item("ROLLING CALLIPER COUNT") = 0
                            dr2.Item("ACOUSTIC VELOCITY COUNT") = 0
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Unable to update file ({0})!", Me.FileFolderPathName & dr1.Item("FILE NAME")), "Update failed!", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                        End If
                    End If
                    ' Whole seconds come from integer division of the elapsed milliseconds.
                    pf.lcProgressMessage.Text = String.Format("Saving changes: {0}... {1:###,##0} of {2:###,##0}", dr1.Item("DATE - TIME"), intRowsProcessed, intCount)
                    pf.lcSubMessage.Text = String.Format("Elapsed time: {0:###,##0} second(s)", .ElapsedMilliseconds \ 1000)
                    pf.pbcShowProgress.Position = i + 1
                    Application.DoEvents()
                    ' An abort stops the loop; files already written stay written and the form
                    ' still returns OK.
                    If pf.boolAbort Then
                        Exit For
                    End If
                End If
            Next
            .Stop()
        End With

        pf.Close()
        pf.Dispose()
        GC.Collect()
        ' OK is returned even if some files failed to update; those failures were each reported in
        ' their own message.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Shows or hides the raw trace (series 0) on all three charts, applied only while the form is
    ''' enabled; DisplayShotSignalBK reapplies the box after every load.
    ''' </summary>
    Private Sub ceditViewRawSignal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditViewRawSignal.CheckedChanged
        With Me.cfxFull
            If Me.Enabled Then .Series(0).Visible = Me.ceditViewRawSignal.Checked
        End With
        With Me.cfxStripChart
            If Me.Enabled Then .Series(0).Visible = Me.ceditViewRawSignal.Checked
        End With
        With Me.cfxStripChartOther
            If Me.Enabled Then .Series(0).Visible = Me.ceditViewRawSignal.Checked
        End With
    End Sub

    ''' <summary>
    ''' Same as the raw trace box, for the start-kick filtered trace in series 1.
    ''' </summary>
    Private Sub ceditViewStartKickFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditViewStartKickFilter.CheckedChanged
        With Me.cfxFull
            If Me.Enabled Then .Series(1).Visible = Me.ceditViewStartKickFilter.Checked
        End With
        With Me.cfxStripChart
            If Me.Enabled Then .Series(1).Visible = Me.ceditViewStartKickFilter.Checked
        End With
        With Me.cfxStripChartOther
            If Me.Enabled Then .Series(1).Visible = Me.ceditViewStartKickFilter.Checked
        End With
    End Sub

    ''' <summary>
    ''' Same again, for the auto-averaged trace in series 2.
    ''' </summary>
    Private Sub ceditViewAveragedData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditViewAveragedData.CheckedChanged
        With Me.cfxFull
            If Me.Enabled Then .Series(2).Visible = Me.ceditViewAveragedData.Checked
        End With
        With Me.cfxStripChart
            If Me.Enabled Then .Series(2).Visible = Me.ceditViewAveragedData.Checked
        End With
        With Me.cfxStripChartOther
            If Me.Enabled Then .Series(2).Visible = Me.ceditViewAveragedData.Checked
        End With
    End Sub

    ''' <summary>
    ''' Restores saved display options and panel states, builds and fills the batch table, draws the
    ''' return-times graph and focuses the first batch row.
    ''' </summary>
    Private Sub dxfrmBatchKicks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim AppTitle As String

        ' set window caption
        If My.Application.Info.Title <> "" Then
            AppTitle = My.Application.Info.Title
        Else
            AppTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("{0} - Mark Fluid Kicks", AppTitle)

        With My.Settings
            ' Setting the check boxes here raises their CheckedChanged handlers, which apply the
            ' options to the charts.
            Me.ceditViewRawSignal.Checked = .BatchKicks_ShowRawSignal
            Me.ceditViewStartKickFilter.Checked = .BatchKicks_ShowSKTrace
            Me.ceditViewAveragedData.Checked = .BatchKicks_ShowAGData
            Me.ceditAntiAliasing.Checked = .BatchKicks_AntiAliasing

            ' Any stored value other than "Visible" or "Hidden" becomes AutoHide; FormClosing
            ' writes back these same three strings.
            Select Case .BatchKicks_OptionsPanel
                Case "Visible"
                    Me.dpOptions.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                    Me.bciShowOptionsPanel.Checked = True
                Case "Hidden"
                    Me.dpOptions.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
                    Me.bciHideOptionsPanel.Checked = True
                Case Else
                    Me.dpOptions.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                    Me.bciAutoHideOptionsPanel.Checked = True
            End Select
            Select Case .BatchKicks_DataGridPanel
                Case "Visible"
                    Me.dpGrid.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                    Me.bciShowDataGridPanel.Checked = True
                Case "Hidden"
                    Me.dpGrid.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
                    Me.bciHideDataGridPanel.Checked = True
                Case Else
                    Me.dpGrid.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                    Me.bciAutoHideDataGridPanel.Checked = True
            End Select
        End With

        ' The comparison panel stays hidden until DisplaySelectedShotBK has an outgoing shot to
        ' show.
        Me.SplitContainerControl3.Panel2.Visible = False

        ' Order matters: the table must exist before the grid is bound to it, grid columns must
        ' exist before they are formatted and hidden, and the graph reads the rows PopulateGrid
        ' adds.
        Me.InitData()           ' initialize data tables
        BatchData.Clear()
        Me.InitGridColumns()    ' initialize data grid columns
        Me.PopulateGrid()       ' populate the data grid from the main grid

        Me.UpdateReturnTimesGraph(Me.cfxGraph, Me.GridViewBatch)

        ' setup the buttons
        Me.GridViewBatch.MoveFirst()
        If Me.GridViewBatch.IsFirstRow Then
            Me.bbiMovePrevious.Enabled = False
        Else
            Me.bbiMovePrevious.Enabled = True
        End If
        If Me.GridViewBatch.IsLastRow Then
            Me.bbiMoveNext.Enabled = False
        Else
            Me.bbiMoveNext.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Shows the shared marking help with the pages unrelated to kick marking hidden, plus a note
    ''' on ALT-click navigation.
    ''' </summary>
    Private Sub bbiHelp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHelp.ItemClick
        ' ----------------------------------
        ' DISPLAY HELP DOCUMENTATION ON INFO
        ' ----------------------------------

        Dim hwf As GalviVo.dxfrmMarkingHelp = New GalviVo.dxfrmMarkingHelp
        hwf.xtpDataStart.PageVisible = False
        hwf.xtpTenSpacing.PageVisible = False
        hwf.xtpTenSpacing.PageVisible = False
        hwf.xtpUntethered.PageVisible = False

        ' add some help info...
        hwf.meditPickFluidKick.Text += vbCrLf & vbCrLf & "ALT+Click (LEFT/RIGHT) i.e. pressing down the " & _
                                       "ALT key, on the keyboard, and clicking the LEFT/RIGHT mouse buttons on the strip chart, will " & _
                                       "allow you to scroll through the shots the same way as using the Previous/Next buttons at the bottom of the window." & vbCrLf & vbCrLf

        ' Shown modally; afterwards it is disposed and this form brought back to the front.
        hwf.ShowDialog(Me)
        hwf.Close()
        hwf.Dispose()
        GC.Collect()
        Me.Activate()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Saves the display options and panel states. Only a real close raises this event; Accept and
    ''' Cancel just hide the form.
    ''' </summary>
    Private Sub dxfrmBatchKicks_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With My.Settings
            .BatchKicks_ShowRawSignal = Me.ceditViewRawSignal.Checked
            .BatchKicks_ShowSKTrace = Me.ceditViewStartKickFilter.Checked
            .BatchKicks_ShowAGData = Me.ceditViewAveragedData.Checked
            .BatchKicks_AntiAliasing = Me.ceditAntiAliasing.Checked

            .BatchKicks_OptionsPanel = Me.bciOptionsPanel.Checked
            .BatchKicks_DataGridPanel = Me.bciDataGridPanel.Checked
            ' Each panel's visibility is stored as the string Load expects: "Visible", "Hidden"
            ' or, for any other state, "AutoHide".
            Select Case Me.dpOptions.Visibility
                Case DevExpress.XtraBars.Docking.DockVisibility.Visible
                    .BatchKicks_OptionsPanel = "Visible"
                Case DevExpress.XtraBars.Docking.DockVisibility.Hidden
                    .BatchKicks_OptionsPanel = "Hidden"
                Case Else
                    .BatchKicks_OptionsPanel = "AutoHide"
            End Select
            Select Case Me.dpGrid.Visibility
                Case DevExpress.XtraBars.Docking.DockVisibility.Visible
                    .BatchKicks_DataGridPanel = "Visible"
                Case DevExpress.XtraBars.Docking.DockVisibility.Hidden
                    .BatchKicks_DataGridPanel = "Hidden"
                Case Else
                    .BatchKicks_DataGridPanel = "AutoHide"
            End Select
            ' Save persists the user settings so the next session restores them.
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Unlike the series boxes, anti-aliasing is applied to all three charts whether or not the
    ''' form is enabled.
    ''' </summary>
    Private Sub ceditAntiAliasing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceditAntiAliasing.CheckedChanged
        With Me.cfxFull
            .Antialiasing = Me.ceditAntiAliasing.Checked
        End With
        With Me.cfxStripChart
            .Antialiasing = Me.ceditAntiAliasing.Checked
        End With
        With Me.cfxStripChartOther
            .Antialiasing = Me.ceditAntiAliasing.Checked
        End With
    End Sub

    ''' <summary>
    ''' Loads the three traces of a signal into a three-series chart and replaces its titles. Any
    ''' runtime error jumps to PlotError and returns False, which can leave the chart partly filled.
    ''' </summary>
    Private Function PlotFullChartBK(ByVal thisChart As Chart, ByVal SignalTrace As modViewSignals.structAcousticSignal, ByVal strMainTitle As String, ByVal strSubTitle As String, ByVal strSubSubTitle As String, ByVal ShotSampleRate As Single) As Boolean
        On Error GoTo PlotError
        Dim i As Integer
        Dim lDPCount As Integer
        Dim lSeries As Integer
        Dim tdMain As DravoTec.WinForms.TitleDockable
        Dim tdSub As DravoTec.WinForms.TitleDockable
        Dim tdSubSub As DravoTec.WinForms.TitleDockable


        With thisChart

            ' get number of data points 
            lSeries = 3
            ' The chart is sized to TotalDataPoints, not to the length of the trace arrays, which
            ' are larger.
            lDPCount = SignalTrace.TotalDataPoints

            ' setup the chart
            .Data.Series = lSeries
            .Data.Points = SignalTrace.TotalDataPoints

            For i = 0 To lDPCount - 1
                ' X is (i + 1) divided by the rate; with a rate of 8000 the first sample plots at
                ' 0.000125.
                .Data.X(0, i) = (i + 1) / Me.ShotSampleRate
                .Data.Y(0, i) = SignalTrace.DataPoints(i)
                .Data.X(1, i) = (i + 1) / Me.ShotSampleRate
                .Data.Y(1, i) = SignalTrace.StartKickFilteredData(i)
                .Data.X(2, i) = (i + 1) / Me.ShotSampleRate
                .Data.Y(2, i) = SignalTrace.AutoAveragedData(i)
            Next

            ' write titles
            .Titles.Clear()
            ' A title is added only when its text is longer than zero; titles stack at the top in
            ' the order added, main first.
            If strMainTitle.Length > 0 Then
                tdMain = New TitleDockable
                tdMain.Text = strMainTitle
                .Titles.Add(tdMain)
                tdMain.Font = New Font(tdMain.Font, FontStyle.Bold)
                tdMain.Dock = DockArea.Top
            End If

            If strSubTitle.Length > 0 Then
                tdSub = New TitleDockable
                tdSub.Text = strSubTitle
                .Titles.Add(tdSub)
                tdSub.Font = New Font(tdSub.Font, FontStyle.Bold)
                tdSub.Dock = DockArea.Top
            End If

            If strSubSubTitle.Length > 0 Then
                tdSubSub = New TitleDockable
                tdSubSub.Text = strSubSubTitle
                .Titles.Add(tdSubSub)
                tdSubSub.Font = New Font(tdSubSub.Font, FontStyle.Bold)
                tdSubSub.Dock = DockArea.Top
            End If

        End With

        Return True

        Exit Function
PlotError:
        Return False
    End Function

    ''' <summary>
    ''' Same as PlotFullChartBK, but it also turns on X scrolling and opens a window 1.5 wide at 0
    ''' before filling the data; callers later move that window to the kick.
    ''' </summary>
    Private Function PlotStripChartBK(ByVal thisChart As Chart, ByVal SignalTrace As modViewSignals.structAcousticSignal, ByVal strMainTitle As String, ByVal strSubTitle As String, ByVal strSubSubTitle As String, ByVal ShotSampleRate As Single) As Boolean
        On Error GoTo PlotError
        Dim i As Integer
        Dim lDPCount As Integer
        Dim lSeries As Integer
        Dim tdMain As DravoTec.WinForms.TitleDockable
        Dim tdSub As DravoTec.WinForms.TitleDockable
        Dim tdSubSub As DravoTec.WinForms.TitleDockable


        With thisChart

            ' get number of data points 
            lSeries = 3
            lDPCount = SignalTrace.TotalDataPoints

            ' setup the chart
            .Data.Series = lSeries
            .Data.Points = SignalTrace.TotalDataPoints
            .AxisX.AutoScroll = True
            .AxisX.SetScrollView(0, 1.5)

            For i = 0 To lDPCount - 1
                .Data.X(0, i) = (i + 1) / Me.ShotSampleRate
                .Data.Y(0, i) = SignalTrace.DataPoints(i)
                .Data.X(1, i) = (i + 1) / Me.ShotSampleRate
                .Data.Y(1, i) = SignalTrace.StartKickFilteredData(i)
                .Data.X(2, i) = (i + 1) / Me.ShotSampleRate
                .Data.Y(2, i) = SignalTrace.AutoAveragedData(i)
            Next

            ' write titles
            .Titles.Clear()
            If strMainTitle.Length > 0 Then
                tdMain = New TitleDockable
                tdMain.Text = strMainTitle
                .Titles.Add(tdMain)
                tdMain.Font = New Font(tdMain.Font, FontStyle.Bold)
                tdMain.Dock = DockArea.Top
            End If

            If strSubTitle.Length > 0 Then
                tdSub = New TitleDockable
                tdSub.Text = strSubTitle
                .Titles.Add(tdSub)
                tdSub.Font = New Font(tdSub.Font, FontStyle.Bold)
                tdSub.Dock = DockArea.Top
            End If

            If strSubSubTitle.Length > 0 Then
                tdSubSub = New TitleDockable
                tdSubSub.Text = strSubSubTitle
                .Titles.Add(tdSubSub)
                tdSubSub.Font = New Font(tdSubSub.Font, FontStyle.Bold)
                tdSubSub.Dock = DockArea.Top
            End If

        End With

        Return True

        Exit Function
PlotError:
        Return False
    End Function

    ''' <summary>
    ''' Builds the three traces from raw samples into the passed trace and, for a shot with no
    ''' markers at all, detects data start and fluid kick with the method chosen in settings.
    ''' Returns False with Err.Description in strErrorMessage on any runtime error.
    ''' </summary>
    Private Function GetAcousticSignalBK(ByVal DataSamples() As Integer, ByVal ShotSampleRate As Single, ByRef SignalTrace As modViewSignals.structAcousticSignal, ByRef strErrorMessage As String, ByVal pf As GalviVo.dxfrmProgress) As Boolean
        On Error GoTo ErrHandler

        Dim row As Integer = 0
        strErrorMessage = ""

        ' setup variables
        Dim i As Short = 0
        Dim j As Integer = 0

        ' load defaults
        Dim strStartDetect As String
        Dim dblStartDetectDefault As Double
        Dim dblStartDetectFixedLocation As Double
        Dim strMarkSKOption As String
        Dim dblIgnore As Double
        Dim dblBoundary As Double
        Dim dblZeroCrossingPercent As Double
        Dim blnWorkBackwards As Boolean
        Dim strZeroCrossingType As String
        Dim shtMultiple As Short
        Dim dblPeakPercent As Double
        Dim dblLookAhead As Double

        ' ReDim the array for size
        ReDim SignalTrace.DataPoints(modViewSignals.cstMaximumSignalPoints)
        ReDim SignalTrace.StartKickFilteredData(modViewSignals.cstMaximumSignalPoints)
        ReDim SignalTrace.AutoAveragedData(modViewSignals.cstMaximumSignalPoints)
        ReDim SignalTrace.CollarFilteredData(modViewSignals.cstMaximumSignalPoints)
        ReDim SignalTrace.PeaksOnlyData(modViewSignals.cstMaximumSignalPoints)

        ' get number of datapoints
        pf.lcProgressMessage.Text = String.Format("Preparing data...examining data samples")
        pf.pbcShowProgress.Position = 0
        Application.DoEvents()
        ' The trace length comes from the sample array itself; every later step works on only this
        ' many points.
        SignalTrace.TotalDataPoints = DataSamples.Length

        ' Read the binary data for the shot
        For j = 0 To SignalTrace.TotalDataPoints - 1
            SignalTrace.DataPoints(j) = DataSamples(j)
        Next

        pf.lcProgressMessage.Text = String.Format("Preparing data...re-scaling values")
        pf.Refresh()
        Application.DoEvents()
        ' The raw points are rescaled in place against 32767, so the copy made next starts from
        ' rescaled values.
        modViewSignals.ReScaleValues(32767, SignalTrace.DataPoints, SignalTrace.TotalDataPoints)

        pf.lcProgressMessage.Text = String.Format("Preparing data...auto-averaging values")
        pf.Refresh()
        Application.DoEvents()
        ' The auto-averaged trace starts as a copy of the rescaled raw points and only that copy
        ' is passed to AutoGainSignal, not DataPoints itself.
        Array.Copy(SignalTrace.DataPoints, 0, SignalTrace.AutoAveragedData, 0, SignalTrace.TotalDataPoints)
        modViewSignals.AutoGainSignal(32767, SignalTrace.AutoAveragedData, SignalTrace.TotalDataPoints)

        pf.lcProgressMessage.Text = String.Format("Preparing data...start-kick trace values")
        pf.Refresh()
        Application.DoEvents()
        ' The start-kick trace is fed from the auto-averaged trace, not from the raw one.
        modViewSignals.SKFilter(SignalTrace.AutoAveragedData, SignalTrace.StartKickFilteredData, 32767)

        ' ----------------------------------------
        ' ATTEMPT TO DETERMINE DATA START!
        ' ----------------------------------------
        ' FIRST :  determine DATA START
        ' SECOND:  determine FLUID KICK

        If SignalTrace.DataStart = 0 And SignalTrace.FluidKick = 0 And SignalTrace.StartTenCollarSpacing = 0 And SignalTrace.EndTenCollarSpacing = 0 Then

            pf.lcProgressMessage.Text = String.Format("Preparing data...marking start-of-data and fluid kick")
            pf.Refresh()
            Application.DoEvents()

            ' ----------------------------------------
            ' Setup Start Detect options
            ' ----------------------------------------
            strStartDetect = My.Settings.StartDetect_DetectionMethod
            dblStartDetectDefault = My.Settings.StartDetect_StartWindow
            dblStartDetectFixedLocation = My.Settings.StartDetect_FixedLocation

            ' The start detection method name comes from user settings; the window and fixed
            ' location are in chart time units and are multiplied by the rate to get sample
            ' indexes.
            Select Case strStartDetect
                Case "LOUDESTNOISE"
                    Dim lngHowMany As Integer
                    Dim lngHighestNoise As Double
                    Dim lngHighestNoiseRow As Integer

                    ' Scans samples 0 through window times rate inclusive for the largest raw
                    ' value; the strict greater-than keeps the earliest of equal peaks. Example: a
                    ' window of 0.25 at a rate of 8000 scans samples 0 to 2000.
                    lngHowMany = dblStartDetectDefault * ShotSampleRate
                    lngHighestNoise = SignalTrace.DataPoints(0)
                    lngHighestNoiseRow = 0
                    For row = 0 To lngHowMany
                        If SignalTrace.DataPoints(row) > lngHighestNoise Then
                            lngHighestNoise = SignalTrace.DataPoints(row)
                            lngHighestNoiseRow = row
                        End If
                    Next
                    SignalTrace.DataStart = lngHighestNoiseRow          ' save the starting point
                Case "FIXEDLOCATION"
                    SignalTrace.DataStart = dblStartDetectFixedLocation * ShotSampleRate           ' save the starting point
                Case Else
                    ' Any other method starts the data at the first sample.
                    SignalTrace.DataStart = 0
            End Select

            ' ----------------------------------------
            ' Setup Fluid Kick options
            ' ----------------------------------------
            strMarkSKOption = My.Settings.KickDetect_DetectionMethod

            ' Any method other than SKFILTER or AUTOGAINED leaves FluidKick at zero.
            Select Case strMarkSKOption
                Case "SKFILTER"
                    ' ----------------------------------------
                    ' Determine FLUID KICK using AFTER SK FILTER CHECKBOX
                    ' ----------------------------------------
                    dblIgnore = My.Settings.KickDetect_IgnoreAfterStartSK
                    dblBoundary = My.Settings.KickDetect_BoundaryAfterStartSK
                    dblZeroCrossingPercent = My.Settings.KickDetect_PercentOfMaxSK
                    blnWorkBackwards = My.Settings.KickDetect_WorkBackwardsSK
                    strZeroCrossingType = My.Settings.KickDetect_ZeroCrossingTypeSK
                    ' The start-kick filtered trace and the detected DataStart are passed together
                    ' with the SK settings, so DataStart has to be set before this call.
                    SignalTrace.FluidKick = modDetect.DetermineFluidKickViaSKFilter(SignalTrace.StartKickFilteredData, SignalTrace.DataStart, ShotSampleRate, dblIgnore, dblBoundary, dblZeroCrossingPercent, blnWorkBackwards, strZeroCrossingType, SignalTrace.DataPoints, SignalTrace.AutoAveragedData, SignalTrace.TotalDataPoints)
                Case "AUTOGAINED"
                    ' ----------------------------------------
                    ' Determine FLUID KICK using AUTO-GAINED CHECKBOX
                    ' ----------------------------------------
                    dblIgnore = My.Settings.KickDetect_IgnoreAfterStartAG
                    dblBoundary = My.Settings.KickDetect_BoundaryAfterStartAG
                    dblZeroCrossingPercent = My.Settings.KickDetect_PercentofMaxAG
                    blnWorkBackwards = My.Settings.KickDetect_WorkBackwardsAG
                    strZeroCrossingType = My.Settings.KickDetect_ZeroCrossingTypeAG
                    shtMultiple = My.Settings.KickDetect_MultipleAG
                    dblPeakPercent = My.Settings.KickDetect_SignificantPeakPercentAG
                    dblLookAhead = My.Settings.KickDetect_LookAheadAG
                    ' The auto-gained method uses its own settings plus a multiple, a significant
                    ' peak percentage and a look-ahead.
                    SignalTrace.FluidKick = modDetect.DetermineFluidKickViaAutogainedData(SignalTrace.DataStart, ShotSampleRate, dblIgnore, dblBoundary, dblZeroCrossingPercent, blnWorkBackwards, strZeroCrossingType, SignalTrace.DataPoints, SignalTrace.AutoAveragedData, SignalTrace.TotalDataPoints, shtMultiple, dblPeakPercent, dblLookAhead)
            End Select
        End If

        Return True
        Exit Function
ErrHandler:
        ' Err.Description is passed back to the caller, and SignalTrace may be partly filled at
        ' this point.
        strErrorMessage = Err.Description
        Return False
    End Function

    ''' <summary>
    ''' Creates the batch table; every column is read-only, so the grid cannot edit it, and code
    ''' writes only by toggling ReadOnly on the marker columns.
    ''' </summary>
    Private Sub InitData()

        BatchData = New DataTable("BatchTable")
        BatchData.BeginInit()
        Me.AddColumn(BatchData, "MODIFIED", Type.GetType("System.Boolean"), True)
        Me.AddColumn(BatchData, "GRID ROW", Type.GetType("System.Int32"), True)
        Me.AddColumn(BatchData, "FILE NAME", Type.GetType("System.String"), True)
        Me.AddColumn(BatchData, "U.W.I.", Type.GetType("System.String"), True)
        Me.AddColumn(BatchData, "DATE - TIME", Type.GetType("System.DateTime"), True)
        Me.AddColumn(BatchData, "NOTES", Type.GetType("System.String"), True)
        Me.AddColumn(BatchData, "PRESSURE (kPag)", Type.GetType("System.Double"), True)
        Me.AddColumn(BatchData, "START OF DATA", Type.GetType("System.Int32"), True)
        Me.AddColumn(BatchData, "FLUID KICK", Type.GetType("System.Int32"), True)
        Me.AddColumn(BatchData, "RETURN TIME", Type.GetType("System.Double"), True)
        BatchData.EndInit()

    End Sub
    ''' <summary>
    ''' Overload that creates a writable column.
    ''' </summary>
    Private Sub AddColumn(ByVal BatchData As DataTable, ByVal name As String, ByVal type As Type)
        Me.AddColumn(BatchData, name, type, False)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Adds a column whose caption is its name, read-only when ro is True.
    ''' </summary>
    Private Sub AddColumn(ByVal BatchData As DataTable, ByVal name As String, ByVal type As Type, ByVal ro As Boolean)
        Dim dc As New DataColumn(name, type)
        dc.Caption = name
        dc.ReadOnly = ro
        BatchData.Columns.Add(dc)
    End Sub
    ''' <summary>
    ''' Binds the grid to BatchData; PopulateColumns creates one grid column per table column, so
    ''' the named columns exist before they are formatted. After HideColumns only MODIFIED and DATE
    ''' - TIME remain visible.
    ''' </summary>
    Private Sub InitGridColumns()
        Me.GridControlBatch.DataSource = BatchData
        Me.GridControlBatch.DefaultView.PopulateColumns()

        Me.GridViewBatch.Columns("DATE - TIME").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridViewBatch.Columns("DATE - TIME").DisplayFormat.FormatString = "{0:yyyy-MMM-dd  HH:mm:ss}"
        Me.GridViewBatch.Columns("MODIFIED").Width = 10
        Me.GridViewBatch.Columns("DATE - TIME").Width = 100
        HideColumns(Me.GridViewBatch)
    End Sub

    ''' <summary>
    ''' Refills BatchData from the main grid, one row for each main data row whose SELECTED is True;
    ''' group rows are skipped.
    ''' </summary>
    Private Sub PopulateGrid()
        Me.BatchData.Clear()
        Me.GridControlBatch.BeginInit()

        For i As Integer = 0 To Me.MainGridView.DataRowCount - 1
            If Me.MainGridView.IsDataRow(i) Then
                Dim dr1 As DataRow      ' main data grid
                Dim dr2 As DataRow      ' batch data grid

                dr1 = Me.MainGridView.GetDataRow(i)
                If dr1.Item("SELECTED") = True Then
                    dr2 = Me.BatchData.NewRow
                    ' Every copied row starts unmodified, so only edits made in this form are
                    ' written on Accept.
                    dr2.Item("MODIFIED") = False
                    ' The main view row index is kept so Accept can find the same main row again.
                    dr2.Item("GRID ROW") = i
                    dr2.Item("FILE NAME") = dr1.Item("FILE NAME")
                    dr2.Item("U.W.I.") = dr1.Item("U.W.I.")
                    dr2.Item("DATE - TIME") = dr1.Item("DATE - TIME")
                    dr2.Item("NOTES") = dr1.Item("NOTES")
                    dr2.Item("PRESSURE (kPag)") = dr1.Item("PRESSURE (kPag)")
                    dr2.Item("START OF DATA") = dr1.Item("START OF DATA")
                    dr2.Item("FLUID KICK") = dr1.Item("FLUID KICK")
                    ' The main grid's "RETURN TIME (seconds)" column maps to this table's "RETURN
                    ' TIME", and Accept maps it back.
                    dr2.Item("RETURN TIME") = dr1.Item("RETURN TIME (seconds)")
                    Me.BatchData.Rows.Add(dr2)
                End If
            End If
        Next i
        Me.GridControlBatch.EndInit()
        Me.GridControlBatch.RefreshDataSource()
    End Sub

    ''' <summary>
    ''' Hides every column except MODIFIED and DATE - TIME.
    ''' </summary>
    Private Sub HideColumns(ByVal gv As DevExpress.XtraGrid.Views.Grid.GridView)
        gv.Columns("GRID ROW").Visible = False
        gv.Columns("FILE NAME").Visible = False
        gv.Columns("U.W.I.").Visible = False
        gv.Columns("NOTES").Visible = False
        gv.Columns("PRESSURE (kPag)").Visible = False
        gv.Columns("START OF DATA").Visible = False
        gv.Columns("FLUID KICK").Visible = False
        gv.Columns("RETURN TIME").Visible = False
    End Sub

    ''' <summary>
    ''' Redraws the return-times graph: one point per data row, with X as hours since the earliest
    ''' shot and Y as its return time. It first finds the earliest time, then plots each row and
    ''' tags its point with the row handle.
    ''' </summary>
    Private Sub UpdateReturnTimesGraph(ByVal cfx As Chart, ByVal GridView1 As GridView)
        Dim dblTime As Double
        Dim dblMaxTime As Double = 0
        Dim i As Integer
        Dim lngDataPointCount As UInt16 = 0
        Dim MinDateTime As DateTime = Now
        Dim dr As DataRow
        Dim MinReturnTime As Double = Nothing
        Dim MaxReturnTime As Double = Nothing
        Dim titleDockable As DravoTec.WinForms.TitleDockable

        ' find min date to reference time offset from
        For i = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(i) Then
                dr = GridView1.GetDataRow(i)
                lngDataPointCount += 1
                ' The first data row seeds the minimum so that later rows compare against real
                ' data.
                If lngDataPointCount = 1 Then
                    MinDateTime = dr.Item("DATE - TIME")
                Else
                    If dr.Item("DATE - TIME") < MinDateTime Then
                        MinDateTime = dr.Item("DATE - TIME")
                    End If
                End If
            End If
        Next i

        ' display individual datapoints
        With cfx
            Dim lSeries As Integer
            Dim lDPCount As Integer
            lSeries = 1
            lDPCount = lngDataPointCount

            ' setup the chart
            .Data.Series = lSeries
            .Data.Points = lngDataPointCount

            ' display datapoints
            Dim lngDataPointCount2 As Integer = 0
            For i = 0 To GridView1.DataRowCount - 1
                If GridView1.IsDataRow(i) Then
                    dr = GridView1.GetDataRow(i)
                    lngDataPointCount2 += 1
                    ' DateDiff counts whole seconds, so X is in hours at one-second resolution; a
                    ' shot 90 minutes after the earliest gives 5400 / 3600 = 1.5.
                    dblTime = CType(DateDiff(DateInterval.Second, MinDateTime, dr.Item("DATE - TIME")), Double) / 3600        ' hours
                    dblMaxTime = Math.Max(dblMaxTime, dblTime)

                    .Data.X(0, lngDataPointCount2 - 1) = dblTime
                    .Data.Y(0, lngDataPointCount2 - 1) = dr.Item("RETURN TIME")

                    ' set tag to ROW
                    .Points(0, lngDataPointCount2 - 1).Tag = i

                    ' set min/max for time and return time
                    If lngDataPointCount2 = 1 Then
                        MinReturnTime = dr.Item("RETURN TIME")
                        MaxReturnTime = dr.Item("RETURN TIME")
                    Else
                        If dr.Item("RETURN TIME") < MinReturnTime Then MinReturnTime = dr.Item("RETURN TIME")
                        If dr.Item("RETURN TIME") > MaxReturnTime Then MaxReturnTime = dr.Item("RETURN TIME")
                    End If

                End If
            Next i

            ' set AXIS properties
            .AxisX.Title.Text = String.Format("Hours Since {0}", MinDateTime)
            .AxisX.Min = 0
            ' When every shot falls in the same second the largest X is 0, so the axis spans 0 to
            ' 1.
            If dblMaxTime > 0 Then
                .AxisX.Max = dblMaxTime
            Else
                .AxisX.Max = 1
            End If

            ' The Y axis is padded by 0.5 on each side of the return time range.
            .AxisY.Max = MaxReturnTime + 0.5
            .AxisY.Min = MinReturnTime - 0.5
            .AxisY.LabelsFormat.Decimals = 4
            .AxisY.Title.Text = "Seconds"

            ' set title
            .Titles.Clear()
            titleDockable = New TitleDockable()
            titleDockable.Text = "RETURN TIMES"
            .Titles.Add(titleDockable)
            titleDockable.Font = New Font(titleDockable.Font, FontStyle.Bold)
            titleDockable.Dock = DockArea.Top

        End With
    End Sub

    ''' <summary>
    ''' Clicking a point on the return-times graph focuses its row; the focus change then loads and
    ''' displays that shot through FocusedRowChanged.
    ''' </summary>
    Private Sub cfxGraph_MouseClick(ByVal sender As Object, ByVal e As DravoTec.WinForms.HitTestEventArgs) Handles cfxGraph.MouseClick
        Dim lngClickedRow As Integer
        Select Case e.HitType
            Case HitType.DrawPoints

                lngClickedRow = Convert.ToInt32(Me.cfxGraph.Points(e.Series, e.Point).Tag)
                Me.GridViewBatch.FocusedRowHandle = lngClickedRow
                ' The grid scrolls so the clicked row is at the top.
                Me.GridViewBatch.TopRowIndex = lngClickedRow

        End Select
    End Sub

    ''' <summary>
    ''' Keeps the top panel at least half the container height.
    ''' </summary>
    Private Sub SplitContainerControl3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainerControl3.Resize
        With Me.SplitContainerControl3
            If .Height >= 2 Then
                .Panel1.MinSize = .Height / 2
            End If
        End With
        Exit Sub
    End Sub
    ''' <summary>
    ''' Keeps the left panel at least half the container width.
    ''' </summary>
    Private Sub SplitContainerControl1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainerControl1.Resize
        With Me.SplitContainerControl1
            If .Width >= 2 Then
                .Panel1.MinSize = .Width / 2
            End If
        End With
        Exit Sub
    End Sub

    ''' <summary>
    ''' Moving the focus raises FocusedRowChanged, which loads the shot and updates both buttons.
    ''' </summary>
    Private Sub bbiMoveNext_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMoveNext.ItemClick
        Me.GridViewBatch.MoveNext()
    End Sub

    Private Sub bbiMovePrevious_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMovePrevious.ItemClick
        Me.GridViewBatch.MovePrev()
    End Sub
    ''' <summary>
    ''' Loads the newly focused shot, but only for a data row while the form is visible, then
    ''' disables each navigation button at its end of the grid.
    ''' </summary>
    Private Sub GridViewBatch_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles GridViewBatch.FocusedRowChanged
        If Me.GridViewBatch.IsDataRow(Me.GridViewBatch.FocusedRowHandle) And Me.Visible Then
            Me.DisplaySelectedShotBK(Me.GridViewBatch)
            If Me.GridViewBatch.IsFirstRow Then
                Me.bbiMovePrevious.Enabled = False
            Else
                Me.bbiMovePrevious.Enabled = True
            End If
            If Me.GridViewBatch.IsLastRow Then
                Me.bbiMoveNext.Enabled = False
            Else
                Me.bbiMoveNext.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the comparison chart's scroll position to the main strip chart, but only once a
    ''' comparison shot exists (Tag 0 or above).
    ''' </summary>
    Private Sub bbiSynchronize_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSynchronize.ItemClick
        If Me.cfxStripChartOther.Tag >= 0 Then
            Me.cfxStripChart.AxisX.ScrollPosition = Me.cfxStripChartOther.AxisX.ScrollPosition
        End If
    End Sub

    ''' <summary>
    ''' With ALT held, left and right clicks step to the previous or next shot. Any other click sets
    ''' the fluid kick from the clicked position, optionally snaps it to a zero crossing, updates
    ''' labels and return time, records the edit in the displayed row and redraws the graph. Data
    ''' start is never moved here.
    ''' </summary>
    Private Sub cfxStripChart_MouseClick(ByVal sender As Object, ByVal e As DravoTec.WinForms.HitTestEventArgs) Handles cfxStripChart.MouseClick
        Dim dblClicked As Double
        dblClicked = Me.cfxStripChart.AxisX.PixelToValue(e.X)

        Select Case e.HitType
            Case HitType.Background, HitType.ChartArea, HitType.DrawPoints, HitType.Lines, HitType.MariaLabel, HitType.MariaLegend, _
                    HitType.Markers, HitType.Series

                ' ALT with Ctrl or Shift also held does nothing.
                If My.Computer.Keyboard.AltKeyDown Then
                    If Not My.Computer.Keyboard.CtrlKeyDown And Not My.Computer.Keyboard.ShiftKeyDown Then
                        If e.Button = Windows.Forms.MouseButtons.Left Then
                            If Me.bbiMovePrevious.Enabled Then
                                Me.bbiMovePrevious.PerformClick()
                            End If
                        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                            If Me.bbiMoveNext.Enabled Then
                                Me.bbiMoveNext.PerformClick()
                            End If
                        End If
                    End If
                Else
                    ' The clicked time is turned into a sample index clamped to 0 through
                    ' TotalDataPoints - 1; e.g. a click at 1.5 with a rate of 8000 gives sample
                    ' 12000.
                    Me.SignalTrace.FluidKick = Math.Min(Math.Max(0, dblClicked * Me.ShotSampleRate), Me.SignalTrace.TotalDataPoints - 1)

                    If e.Button = Windows.Forms.MouseButtons.Right Then
                        ' A right click moves the kick halfway back toward DataStart using integer
                        ' division: kick 1000 with start 400 gives 1000 - 600 \ 2 = 700.
                        Me.SignalTrace.FluidKick = Me.SignalTrace.FluidKick - (Me.SignalTrace.FluidKick - Me.SignalTrace.DataStart) \ 2
                    End If

                    Dim iFluidKick As Integer = Me.SignalTrace.FluidKick
                    Dim iDataStart As Integer = Me.SignalTrace.DataStart
                    Dim i As Integer

                    ' Ctrl, Shift or both snap the kick backward. Each search walks from the kick
                    ' down to DataStart + 1 and stops at the first sample that is exactly zero or
                    ' whose previous sample is negative; if none matches, the kick stays where the
                    ' click put it.
                    If My.Computer.Keyboard.CtrlKeyDown = True Then
                        If My.Computer.Keyboard.ShiftKeyDown = True Then
                            ' FIND FIRST ZERO IN SIGNAL PRIOR TO FLUID KICK USING KICK FILTER TO PREVENT REFLECTIONS FROM BEING ACCEPTED AS A PICK!
                            For i = iFluidKick To iDataStart + 1 Step -1
                                If Me.SignalTrace.StartKickFilteredData(i) = 0 Or Me.SignalTrace.StartKickFilteredData(i - 1) < 0 Then
                                    Me.SignalTrace.FluidKick = i
                                    Exit For
                                End If
                            Next i
                        Else
                            ' FIND FIRST ZERO IN SIGNAL PRIOR TO FLUID KICK USING AUTO AVERAGED DATA
                            For i = iFluidKick To iDataStart + 1 Step -1
                                If Me.SignalTrace.AutoAveragedData(i) = 0 Or Me.SignalTrace.AutoAveragedData(i - 1) < 0 Then
                                    Me.SignalTrace.FluidKick = i
                                    Exit For
                                End If
                            Next i
                        End If
                    ElseIf My.Computer.Keyboard.ShiftKeyDown Then
                        ' FIND FIRST ZERO IN SIGNAL PRIOR TO FLUID KICK USING RAW DATA
                        For i = iFluidKick To iDataStart + 1 Step -1
                            If Me.SignalTrace.DataPoints(i) = 0 Or Me.SignalTrace.DataPoints(i - 1) < 0 Then
                                Me.SignalTrace.FluidKick = i
                                Exit For
                            End If
                        Next i
                    End If

                    ' Moves the marker lines and recomputes ReturnTime before it is written to the
                    ' row below.
                    Me.UpdateMarkersLabelsBK()

                    ' After a right click, the window is centred on the new kick with the same
                    ' width and clamping as in cfxFull_MouseClick.
                    If e.Button = Windows.Forms.MouseButtons.Right Then
                        ' center display
                        Dim dblMin As Double
                        Dim dblMax As Double
                        dblClicked = Me.SignalTrace.FluidKick / Me.ShotSampleRate
                        Me.cfxStripChart.AxisX.GetScrollView(dblMin, dblMax)
                        Dim dblx1 As Double
                        Dim dblx2 As Double
                        If dblClicked - (dblMax - dblMin) / 2 < 0 Then
                            dblx1 = 0
                            dblx2 = 0 + (dblMax - dblMin)
                        Else
                            dblx1 = dblClicked - (dblMax - dblMin) / 2
                            dblx2 = dblClicked + (dblMax - dblMin) / 2
                        End If
                        Me.cfxStripChart.AxisX.SetScrollView(dblx1, dblx2)
                    End If

                    ' write back to underlying dataset if dataset changed
                    If Me.GridViewBatch.IsDataRow(Me.cfxStripChart.Tag) Then
                        Dim dr As DataRow

                        Me.BatchData.Columns("MODIFIED").ReadOnly = False
                        Me.BatchData.Columns("START OF DATA").ReadOnly = False
                        Me.BatchData.Columns("FLUID KICK").ReadOnly = False
                        Me.BatchData.Columns("RETURN TIME").ReadOnly = False
                        dr = Me.GridViewBatch.GetDataRow(Me.cfxStripChart.Tag)
                        With dr
                            .Item("MODIFIED") = True
                            .Item("START OF DATA") = Me.SignalTrace.DataStart
                            .Item("FLUID KICK") = Me.SignalTrace.FluidKick
                            .Item("RETURN TIME") = Me.SignalTrace.ReturnTime
                        End With
                        Me.BatchData.Columns("MODIFIED").ReadOnly = True
                        Me.BatchData.Columns("START OF DATA").ReadOnly = True
                        Me.BatchData.Columns("FLUID KICK").ReadOnly = True
                        Me.BatchData.Columns("RETURN TIME").ReadOnly = True
                    End If

                    ' update Return Times graph
                    Me.UpdateReturnTimesGraph(Me.cfxGraph, Me.GridViewBatch)
                    Me.boolDataModified = True

                End If
        End Select
    End Sub

    ''' <summary>
    ''' Rereads and reparses the shot file, replaces its data start, fluid kick and return time,
    ''' zeroes its three count fields, rebuilds the file bytes and overwrites the file. Returns
    ''' False when the file fails validation, in which case nothing is written, or when building or
    ''' writing throws.
    ''' </summary>
    Friend Function UpdateShotDataBK(ByVal strShotDataFilePath As String, ByVal DataStart As Integer, ByVal FluidKick As Integer, ByVal ReturnTime As Double) As Boolean
        Dim byteshot() As Byte
        Dim strError As String = ""
        Dim Shot As New modAnalysisInfo.ShotFileInfo_type()

        Shot.FileName = strShotDataFilePath
        byteshot = modShotFile.IsValidFileNRT(Shot.FileName, strError)   ' make sure it is a shot file
        If Not byteshot Is Nothing Then
            If byteshot.Length > 0 And strError.Length = 0 Then
                modShotFile.ParseFileBytes(byteshot, Shot, True)

                Shot.AnalysisInfo.DataStart = DataStart
                Shot.AnalysisInfo.FluidKick = FluidKick
                Shot.AnalysisInfo.ReturnTime = ReturnTime
                Shot.AnalysisInfo.FixedCalliperCount = 0
                Shot.AnalysisInfo.AcousticVelocityCount = 0
                Shot.AnalysisInfo.RollingCalliperCount = 0

                ' save shot (and leave as BINARY format and NOT destroy unmodified segments)
                Dim blnToReturn As Boolean = True
                Try
                    byteshot = modBinaryFunctions.CreateBinaryFileBytesNRT(Shot.DeviceInfo, Shot.Coefficients, Shot.ShotHeader, Shot.JustShotDataBytes, Shot.DataSamples, True, Shot.AnalysisInfo, True, Shot.CalliperPoints)
                    ' Append is False, so the whole file is replaced by the rebuilt bytes.
                    My.Computer.FileSystem.WriteAllBytes(Shot.FileName, byteshot, False)
                Catch ex As Exception
                    blnToReturn = False
                End Try
                Return blnToReturn
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The show, hide and auto-hide items act as a radio group: checking one unchecks the other two
    ''' and applies the matching dock visibility, while unchecking does nothing.
    ''' </summary>
    Private Sub bciShowOptionsPanel_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciShowOptionsPanel.CheckedChanged
        If Me.bciShowOptionsPanel.Checked Then
            Me.bciHideOptionsPanel.Checked = False
            Me.bciAutoHideOptionsPanel.Checked = False
            Me.dpOptions.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
    End Sub

    ''' <summary>
    ''' Radio-group partner that hides the options panel.
    ''' </summary>
    Private Sub bciHideOptionsPanel_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciHideOptionsPanel.CheckedChanged
        If Me.bciHideOptionsPanel.Checked Then
            Me.bciShowOptionsPanel.Checked = False
            Me.bciAutoHideOptionsPanel.Checked = False
            Me.dpOptions.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
        End If
    End Sub

    ''' <summary>
    ''' Radio-group partner that sets the options panel to auto-hide.
    ''' </summary>
    Private Sub bciAutoHideOptionsPanel_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciAutoHideOptionsPanel.CheckedChanged
        If Me.bciAutoHideOptionsPanel.Checked Then
            Me.bciShowOptionsPanel.Checked = False
            Me.bciHideOptionsPanel.Checked = False
            Me.dpOptions.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        End If
    End Sub

    ''' <summary>
    ''' Keeps the menu items in step when the panel's visibility changes by other means, such as the
    ''' user closing or pinning it; any state other than Visible or Hidden checks the auto-hide
    ''' item.
    ''' </summary>
    Private Sub dpOptions_VisibilityChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Docking.VisibilityChangedEventArgs) Handles dpOptions.VisibilityChanged
        Select Case Me.dpOptions.Visibility
            Case DevExpress.XtraBars.Docking.DockVisibility.Visible
                Me.bciShowOptionsPanel.Checked = True
            Case DevExpress.XtraBars.Docking.DockVisibility.Hidden
                Me.bciHideOptionsPanel.Checked = True
            Case Else
                Me.bciAutoHideOptionsPanel.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Same radio-group behaviour as the options panel items, applied to the data grid panel.
    ''' </summary>
    Private Sub bciShowDataGridPanel_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciShowDataGridPanel.CheckedChanged
        If Me.bciShowDataGridPanel.Checked Then
            Me.bciHideDataGridPanel.Checked = False
            Me.bciAutoHideDataGridPanel.Checked = False
            Me.dpGrid.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
    End Sub

    ''' <summary>
    ''' Radio-group partner that hides the data grid panel.
    ''' </summary>
    Private Sub bciHideDataGridPanel_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciHideDataGridPanel.CheckedChanged
        If Me.bciHideDataGridPanel.Checked Then
            Me.bciShowDataGridPanel.Checked = False
            Me.bciAutoHideDataGridPanel.Checked = False
            Me.dpGrid.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
        End If
    End Sub

    ''' <summary>
    ''' Radio-group partner that sets the data grid panel to auto-hide.
    ''' </summary>
    Private Sub bciAutoHideDataGridPanel_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciAutoHideDataGridPanel.CheckedChanged
        If Me.bciAutoHideDataGridPanel.Checked Then
            Me.bciShowDataGridPanel.Checked = False
            Me.bciHideDataGridPanel.Checked = False
            Me.dpGrid.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the data grid panel's visibility back onto its menu items, like
    ''' dpOptions_VisibilityChanged.
    ''' </summary>
    Private Sub dpGrid_VisibilityChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Docking.VisibilityChangedEventArgs) Handles dpGrid.VisibilityChanged
        Select Case Me.dpGrid.Visibility
            Case DevExpress.XtraBars.Docking.DockVisibility.Visible
                Me.bciShowDataGridPanel.Checked = True
            Case DevExpress.XtraBars.Docking.DockVisibility.Hidden
                Me.bciHideDataGridPanel.Checked = True
            Case Else
                Me.bciAutoHideDataGridPanel.Checked = True
        End Select
    End Sub
End Class
