' Keeps a list of ten-collar spacing intervals in SpacingsArray, copies them into a DataTable
' bound to a grid, and draws each as a shaded section on the strip chart's X axis. Interval ends
' are stored as sample indexes and divided by ShotSampleRate to get seconds. Adding an interval
' appends to the array, can snap both ends to nearby peaks, and then adds a matching grid row and
' chart section. Removing an interval deletes the grid row, rebuilds the array from the rows that
' remain, then reloads the grid and the sections. PrintPage prints the chart as time strips,
' several per page, and keeps its paging position in m_col, m_row and m_firstPage between calls.
Partial Public Class dxfrmRollingCount
    Inherits DevExpress.XtraEditors.XtraForm



    ''' <summary>
    ''' Handles one page of a print job. Each call draws the title, shot time, page number and
    ''' pressure around the margins, then up to m_StripsPerPage chart strips, advancing m_col.
    ''' Paging state lives in fields, so the calls for one job must run in order.
    ''' </summary>
    Private Sub PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim strPrint As String
        Dim fmt As StringFormat
        Dim sizeString As SizeF
        Dim lAxisXMin As Double
        Dim lAxisXMax As Double
        Dim lAxisYMin As Double
        Dim lAxisYMax As Double
        Dim VisibleMinX As Double
        Dim VisibleMinY As Double
        Dim VisibleMaxX As Double
        Dim VisibleMaxY As Double
        Dim lChartSection As Short

        ' Sizing the chart to the margin area makes each painted strip match the printable width.
        If m_firstPage Then
            m_chart.Width = ev.MarginBounds.Width
            m_chart.Height = ev.MarginBounds.Height
            m_chart.UpdateSizeNow()

            lAxisXMin = m_chart.AxisX.Min
            lAxisXMax = m_chart.AxisX.Max

            m_chart.AxisX.GetScrollView(VisibleMinX, VisibleMaxX)
            m_chart.AxisY.GetScrollView(VisibleMinY, VisibleMaxY)
            ' Setup runs only while m_firstPage is True, so later pages reuse this strip count.
            ' Example: an X axis of 0 to 10.25 s with 2 s strips and 0.25 s overlap gives Ceiling(5) = 5 strips.
            m_colCount = Convert.ToInt32(Math.Ceiling((lAxisXMax - lAxisXMin - m_StripOverlap) / m_SecondsPerStrip))
            m_col = 0

            lAxisYMin = m_chart.AxisY.Min
            lAxisYMax = m_chart.AxisY.Max

            ' With m_rowCount fixed at 1, one pass over all strips ends the job: m_row reaches 1
            ' when m_col wraps.
            m_rowCount = 1
            m_row = 0

            ' Math.Abs keeps the step count positive if MinorStep is negative.
            m_pageWidth = Math.Ceiling((VisibleMaxX - VisibleMinX) / Math.Abs(m_chart.AxisX.MinorStep))

            ' Clearing the flag keeps later pages in this job from resetting m_col to zero.
            m_firstPage = False
        End If

        sizeString = New SizeF()

        fmt = New StringFormat()
        fmt.Alignment = StringAlignment.Center
        fmt.LineAlignment = StringAlignment.Center
        fmt.Trimming = StringTrimming.EllipsisCharacter

        strPrint = strUWI
        ' The height of a sample string sets the line height. The title is drawn four lines above
        ' the top margin and the shot time two lines above.
        sizeString = ev.Graphics.MeasureString("ABC", Font)
        ev.Graphics.DrawString(strPrint, Font, Brushes.Blue, New Rectangle(ev.MarginBounds.Left, ev.MarginBounds.Top - sizeString.Height * 4, ev.MarginBounds.Width, sizeString.Height), fmt)

        ev.Graphics.DrawString(strShotDateTime, Font, Brushes.Black, New Rectangle(ev.MarginBounds.Left, ev.MarginBounds.Top - sizeString.Height * 2, ev.MarginBounds.Width, sizeString.Height), fmt)

        fmt.Alignment = StringAlignment.Far
        ' m_col is read before this page's strips are drawn. Example: with 3 strips per page and 5
        ' strips in all, m_col 0 gives "Page 1 of 2" and m_col 3 gives "Page 2 of 2", since
        ' Ceiling(5 / 3) = 2.
        strPrint = String.Format("Page {0} of {1}", m_col \ m_StripsPerPage + 1, (Math.Ceiling(m_colCount / CDbl(m_StripsPerPage))))
        sizeString = ev.Graphics.MeasureString(strPrint, Font)
        ev.Graphics.DrawString(strPrint, Font, Brushes.Black, New Rectangle(ev.MarginBounds.Left, ev.MarginBounds.Bottom + sizeString.Height, ev.MarginBounds.Width, sizeString.Height), fmt)

        fmt.Alignment = StringAlignment.Near
        strPrint = "Pressure = " & strPressure
        ' sizeString still holds the page-number text size, so narrowing this box by its width
        ' keeps the pressure text from running into the right-aligned page number on the same
        ' line.
        ev.Graphics.DrawString(strPrint, Font, Brushes.Blue, New Rectangle(ev.MarginBounds.Left, ev.MarginBounds.Bottom + sizeString.Height, ev.MarginBounds.Width - sizeString.Width, sizeString.Height), fmt)


        ' Strip N fills 1/m_StripsPerPage of the margin height, with its top at MarginBounds.Top +
        ' Height * (N - 1) / m_StripsPerPage.
        For lChartSection = 1 To m_StripsPerPage
            If m_col < m_colCount Then
                ' The window starts at m_col * m_SecondsPerStrip and is one overlap wider than a
                ' strip, so neighbouring strips share the overlap. Example: with 2 s strips and
                ' 0.25 s overlap, strip 1 shows 2 to 4.25 s.
                m_chart.AxisX.SetScrollView(m_col * m_SecondsPerStrip, (m_col * m_SecondsPerStrip + (m_SecondsPerStrip + m_StripOverlap)))
                m_chart.Paint(ev.Graphics, New Rectangle(ev.MarginBounds.Left, CDbl(ev.MarginBounds.Top) + (ev.MarginBounds.Height * (lChartSection - 1)) / CDbl(m_StripsPerPage), ev.MarginBounds.Width, CDbl(ev.MarginBounds.Height) / CDbl(m_StripsPerPage)))
                m_col += 1
            Else
                ' On the last page, strip slots beyond m_colCount stay blank.
                Exit For
            End If
        Next

        ' Once the last strip is printed, m_col wraps to zero and m_row advances, so HasMorePages
        ' becomes False.
        If m_col = m_colCount Then
            m_row += 1
            m_col = 0
        End If

        ev.HasMorePages = m_row < m_rowCount    ' Stop printing once all are printed
        m_firstPage = Not ev.HasMorePages       ' a later print (the preview's Print button) starts again
    End Sub

    ''' <summary>
    ''' Builds the table schema. The column names are the keys every later lookup uses, so renaming
    ''' one means changing each lookup. All five columns are marked read-only, so code fills values
    ''' on a new row before adding it to the table.
    ''' </summary>
    Private Sub InitData()
        SpacingsData = New DataTable("SpacingsTable")
        SpacingsData.BeginInit()
        AddColumn(SpacingsData, "UNIQUE ID", System.Type.GetType("System.Int32"), True)
        AddColumn(SpacingsData, "START TEN COLLAR SPACING", System.Type.GetType("System.Int32"), True)
        AddColumn(SpacingsData, "END TEN COLLAR SPACING", System.Type.GetType("System.Int32"), True)
        AddColumn(SpacingsData, "START SPACING (seconds)", System.Type.GetType("System.Double"), True)
        AddColumn(SpacingsData, "END SPACING (seconds)", System.Type.GetType("System.Double"), True)
        SpacingsData.EndInit()
    End Sub
    ''' <summary>
    ''' This overload creates a writable column.
    ''' </summary>
    Private Sub AddColumn(ByVal SpacingsData As DataTable, ByVal name As String, ByVal type As Type)
        AddColumn(SpacingsData, name, type, False)
    End Sub
    ''' <summary>
    ''' The caption copies the column name, so grid headers show the same text.
    ''' </summary>
    Private Sub AddColumn(ByVal SpacingsData As DataTable, ByVal name As String, ByVal type As Type, ByVal ro As Boolean)
        Dim col As DataColumn

        col = New DataColumn(name, type)
        col.Caption = name
        col.ReadOnly = ro
        SpacingsData.Columns.Add(col)
    End Sub
    ''' <summary>
    ''' Must run after InitData, because PopulateColumns builds grid columns from the table schema.
    ''' Start seconds are shown to four decimals, matching the rounding in AddCalliperSpacing.
    ''' </summary>
    Private Sub InitGridColumns()
        GridControlSpacings.DataSource = SpacingsData
        GridControlSpacings.DefaultView.PopulateColumns()
        With GridViewSpacings
            With .Columns("START SPACING (seconds)")
                .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                .DisplayFormat.FormatString = "{0:0.0000}"
            End With
        End With
        HideColumns(GridViewSpacings)
    End Sub

    ''' <summary>
    ''' Rebuilds the table from the first TotalSpacings entries of SpacingsArray, then sorts the
    ''' view by start index and then end index. After this, grid row order follows collar position,
    ''' not array order, and UpdateChartSections and the Remove handler read rows in that order.
    ''' </summary>
    Private Sub PopulateGrid()
        Dim X As Integer
        Dim dr As DataRow

        ' Clearing first keeps repeated calls from duplicating rows.
        SpacingsData.Clear()
        GridControlSpacings.BeginInit()
        With GridControlSpacings
            ' When TotalSpacings is 0 the loop does not run, so a SpacingsArray set to Nothing is
            ' never read.
            For X = 0 To TotalSpacings - 1
                dr = SpacingsData.NewRow
                With SpacingsArray(X)
                    dr("UNIQUE ID") = .UniqueID
                    dr("START TEN COLLAR SPACING") = .StartTenCollarSpacing
                    dr("END TEN COLLAR SPACING") = .EndTenCollarSpacing
                    dr("START SPACING (seconds)") = .StartAtSeconds
                    dr("END SPACING (seconds)") = .EndAtSeconds
                End With
                SpacingsData.Rows.Add(dr)
            Next X
        End With
        GridControlSpacings.EndInit()
        GridControlSpacings.RefreshDataSource()
        With GridViewSpacings
            .BeginDataUpdate()
            Try
                ' Start index is the primary sort key, and end index breaks ties between rows with
                ' the same start.
                .ClearSorting()
                .Columns("START TEN COLLAR SPACING").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                .Columns("END TEN COLLAR SPACING").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            Finally
                .EndDataUpdate()
                .RefreshData()
            End Try
        End With
    End Sub
    ''' <summary>
    ''' The hidden integer columns stay in the data, because code reads them by name.
    ''' </summary>
    Private Sub HideColumns(ByVal gv As DevExpress.XtraGrid.Views.Grid.GridView)
        With gv
            .Columns("UNIQUE ID").Visible = False
            .Columns("START TEN COLLAR SPACING").Visible = False
            .Columns("END TEN COLLAR SPACING").Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds every axis section from the grid rows in view order, converting sample indexes to
    ''' seconds. Example: a start of 5000 at a ShotSampleRate of 1000 gives From = 5 s. A lone row
    ''' is always drawn in the active colour; otherwise only the row whose loop index equals
    ''' FocusedRowHandle is.
    ''' </summary>
    Private Sub UpdateChartSections()
        Dim X As Integer
        Dim dr As DataRow
        Dim AxisSection As DravoTec.WinForms.AxisSection

        With cfxStripChart
            .AxisX.Sections.Clear()
            For X = 0 To GridViewSpacings.DataRowCount - 1
                If GridViewSpacings.IsDataRow(X) Then
                    AxisSection = New DravoTec.WinForms.AxisSection()
                    dr = GridViewSpacings.GetDataRow(X)
                    AxisSection.From = (CSng(dr("START TEN COLLAR SPACING")) / ShotSampleRate)
                    AxisSection.To = (CSng(dr("END TEN COLLAR SPACING")) / ShotSampleRate)
                    AxisSection.Text = String.Format("{0:0}", dr("UNIQUE ID"))
                    If GridViewSpacings.DataRowCount = 1 Or (GridViewSpacings.DataRowCount > 1 And X = GridViewSpacings.FocusedRowHandle) Then
                        AxisSection.BackColor = My.Settings.RollingCount_ActiveHighlight
                    Else
                        AxisSection.BackColor = My.Settings.RollingCount_InactiveHighlight
                    End If
                    .AxisX.Sections.Add(AxisSection)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Recentres the view on the midpoint of StartTenSeconds and EndTenSeconds, using half the old
    ''' view width as the offset, and sets the new view to 1.5 s wide. Example: Start 10, End 12 and
    ''' an old 1.5 s view give a view from 10.25 to 11.75 s. If the left edge would fall below zero,
    ''' the view starts at 0.
    ''' </summary>
    Private Sub dxfrmRollingCount_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim MinX As Double
        Dim MaxX As Double
        Dim MidTen As Double
        Dim NewMinX As Double
        Dim NewMaxX As Double

        cfxStripChart.AxisX.GetScrollView(MinX, MaxX)
        MidTen = StartTenSeconds + ((EndTenSeconds - StartTenSeconds) / 2)
        If (MidTen - (MaxX - MinX) / 2) < 0 Then
            NewMinX = 0
            NewMaxX = NewMinX + 1.5
        Else
            NewMinX = MidTen - (MaxX - MinX) / 2
            NewMaxX = NewMinX + 1.5
        End If
        cfxStripChart.AxisX.SetScrollView(NewMinX, NewMaxX)
    End Sub
    ''' <summary>
    ''' Adds the next spacing at the end of the focused one, only if that end is before FluidKick
    ''' and the new end would not pass it. Example: end 12000, TenCollarSpacing 1000, FluidKick
    ''' 12500 gives 13000 &gt; 12500, so nothing is added.
    ''' </summary>
    Private Sub bbiFlipForward_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFlipForward.ItemClick
        Dim dr As DataRow
        Dim EndTenCollarSpacing As Integer
        If GridViewSpacings.IsDataRow(GridViewSpacings.FocusedRowHandle) And EndTen < SignalTrace.FluidKick Then
            dr = GridViewSpacings.GetDataRow(GridViewSpacings.FocusedRowHandle)
            EndTenCollarSpacing = dr("END TEN COLLAR SPACING")
            If (EndTenCollarSpacing + TenCollarSpacing) <= SignalTrace.FluidKick Then
                AddCalliperSpacing(dr("END TEN COLLAR SPACING"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' AddLocation is a sample index. The method grows the array and picks a free ID. It sets the
    ''' start, then the end one TenCollarSpacing later, snapping each to a peak if that option is
    ''' on. It rounds both to seconds, adds the grid row and the chart section, and focuses the new
    ''' row.
    ''' </summary>
    Private Sub AddCalliperSpacing(ByVal AddLocation As Integer)
        Dim X As Integer
        Dim AxisSection As DravoTec.WinForms.AxisSection
        Dim drSpacings As DataRow
        Dim i As Integer
        Dim lngNearestPeak As Integer
        Dim blnFoundUniqueID As Boolean
        Dim lngNewID As Integer
        Dim blnFound As Boolean
        Dim lngTestIDCount As Integer
        Dim intSeekRow As Integer

        TotalSpacings += 1
        ReDim Preserve SpacingsArray(0 To TotalSpacings - 1)

        'create index record
        Dim intNewRecordIndex As Integer = TotalSpacings - 1

        ' The search finds the smallest positive ID not in use, so IDs freed by Remove are reused.
        ' Example: IDs 1, 2 and 4 give 3.
        lngNewID = 1

        blnFound = False
        blnFoundUniqueID = False

        If TotalSpacings > 0 Then
            Do Until blnFound
                blnFoundUniqueID = False

                For lngTestIDCount = 0 To SpacingsArray.Length - 1
                    If SpacingsArray(lngTestIDCount).UniqueID = lngNewID Then
                        blnFoundUniqueID = True
                        Exit For
                    End If
                Next

                If Not blnFoundUniqueID Then
                    blnFound = True
                Else
                    lngNewID += 1
                End If
            Loop
        End If

        SpacingsArray(intNewRecordIndex).UniqueID = lngNewID

        ' Snap tolerance is (TenCollarSpacing / 10) samples per collar times the tolerance in
        ' collars. Example: a spacing of 1000 and a tolerance of 2 snap to any peak within 200
        ' samples.
        SpacingsArray(intNewRecordIndex).StartTenCollarSpacing = AddLocation
        'snap to peaks setting
        If Me.ceditSnapToPeaks.Checked = True Then
            'find nearest peak
            lngNearestPeak = FindNearestPeak(SpacingsArray(intNewRecordIndex).StartTenCollarSpacing)

            'if it's within the snap tolerance of the original, use that peak instead of the computed value.
            If (Math.Abs(SpacingsArray(intNewRecordIndex).StartTenCollarSpacing - lngNearestPeak)) <= (CDbl(TenCollarSpacing) / 10) * Me.seditSnapToleranceCollars.EditValue Then
                SpacingsArray(intNewRecordIndex).StartTenCollarSpacing = lngNearestPeak
            End If
        End If


        ' The end is measured from the start after it may have snapped, and is then snapped on its
        ' own, so the final length can differ from TenCollarSpacing.
        SpacingsArray(intNewRecordIndex).EndTenCollarSpacing = SpacingsArray(intNewRecordIndex).StartTenCollarSpacing + TenCollarSpacing
        'snap to peaks setting
        If Me.ceditSnapToPeaks.Checked = True Then
            'find nearest peak
            lngNearestPeak = FindNearestPeak(SpacingsArray(intNewRecordIndex).EndTenCollarSpacing)

            'if it's within the snap tolerance of the original, use that peak instead of the computed value.
            If (Math.Abs(SpacingsArray(intNewRecordIndex).EndTenCollarSpacing - lngNearestPeak)) <= (CDbl(TenCollarSpacing) / 10) * Me.seditSnapToleranceCollars.EditValue Then
                SpacingsArray(intNewRecordIndex).EndTenCollarSpacing = lngNearestPeak
            End If
        End If


        ' Seconds are rounded to four places. Example: 12345 samples at 1000 per second gives
        ' 12.345.
        SpacingsArray(intNewRecordIndex).StartAtSeconds = Math.Round(SpacingsArray(intNewRecordIndex).StartTenCollarSpacing / ShotSampleRate, 4)
        SpacingsArray(intNewRecordIndex).EndAtSeconds = Math.Round(SpacingsArray(intNewRecordIndex).EndTenCollarSpacing / ShotSampleRate, 4)

        '''ADD RECORD TO GRID
        drSpacings = SpacingsData.NewRow
        drSpacings("UNIQUE ID") = SpacingsArray(intNewRecordIndex).UniqueID
        drSpacings("START TEN COLLAR SPACING") = SpacingsArray(intNewRecordIndex).StartTenCollarSpacing
        drSpacings("END TEN COLLAR SPACING") = SpacingsArray(intNewRecordIndex).EndTenCollarSpacing
        drSpacings("START SPACING (seconds)") = SpacingsArray(intNewRecordIndex).StartAtSeconds
        drSpacings("END SPACING (seconds)") = SpacingsArray(intNewRecordIndex).EndAtSeconds
        SpacingsData.Rows.Add(drSpacings)


        '''ADD SECTION TO GRAPH
        AxisSection = New DravoTec.WinForms.AxisSection()
        ' Uses the same seconds conversion as UpdateChartSections, but no BackColor is set here.
        AxisSection.From = (CSng(drSpacings("START TEN COLLAR SPACING")) / ShotSampleRate)
        AxisSection.To = (CSng(drSpacings("END TEN COLLAR SPACING")) / ShotSampleRate)
        AxisSection.Text = SpacingsArray(intNewRecordIndex).UniqueID.ToString
        cfxStripChart.AxisX.Sections.Add(AxisSection)

        '''ADD SELECT LINE IN GRID
        For i = 0 To GridViewSpacings.DataRowCount - 1
            If GridViewSpacings.IsDataRow(i) Then
                intSeekRow = i
                drSpacings = GridViewSpacings.GetDataRow(i)
                If drSpacings("START TEN COLLAR SPACING") = SpacingsArray(TotalSpacings - 1).StartTenCollarSpacing And drSpacings("END TEN COLLAR SPACING") = SpacingsArray(TotalSpacings - 1).EndTenCollarSpacing And drSpacings("UNIQUE ID") = SpacingsArray(TotalSpacings - 1).UniqueID Then
                    Me.GridViewSpacings.TopRowIndex = intSeekRow
                    GridViewSpacings.FocusedRowHandle = i

                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Scans PeaksOnlyData from DataStart to FluidKick inclusive, treating positive values as
    ''' peaks. Peaks at either endpoint are left out of the gaps. The span is divided by the mean
    ''' gap between consecutive interior peaks. Example: DataStart 100, FluidKick 500, peaks at 110,
    ''' 210 and 310 give gaps of 100 and 100, so 400 / 100 = 4. Fewer than two interior peaks return
    ''' 0.
    ''' </summary>
    Private Function GetPeakBasedCount() As Double
        Dim intTotalCount As Integer
        Dim dblPeakBasedCount As Double
        Dim dblSumOfPeakSpacings As Double
        Dim lngThisPeak As Integer
        Dim lngPriorPeak As Integer
        Dim lngTotalPeakSpacings As Integer
        Dim i As Integer
        Dim dblAveragePeakSpacing As Double
        Dim dblThisPeakSpacing As Double


        intTotalCount = 0

        dblPeakBasedCount = 0#
        ' The -1 seeds mean the first interior peak only sets lngPriorPeak, because the >=
        ' DataStart check fails for it.
        lngPriorPeak = -1
        lngThisPeak = -1
        dblThisPeakSpacing = 0#
        dblAveragePeakSpacing = 0
        lngTotalPeakSpacings = 0
        dblSumOfPeakSpacings = 0#
        For i = SignalTrace.DataStart To SignalTrace.FluidKick
            If SignalTrace.PeaksOnlyData(i) > 0 Then
                intTotalCount += 1
                If i <> SignalTrace.DataStart And i <> SignalTrace.FluidKick Then
                    lngThisPeak = i
                    If lngPriorPeak >= SignalTrace.DataStart Then
                        dblThisPeakSpacing = lngThisPeak - lngPriorPeak
                        lngTotalPeakSpacings += 1
                        dblSumOfPeakSpacings += dblThisPeakSpacing
                    End If
                    lngPriorPeak = lngThisPeak
                End If
            End If
        Next i

        'calculate this peak's average spacing
        If lngTotalPeakSpacings > 0 Then
            dblAveragePeakSpacing = dblSumOfPeakSpacings / CDbl(lngTotalPeakSpacings)
        Else
            dblAveragePeakSpacing = 0
        End If

        'average Peak Spacing is then used to give an accurate count
        If dblAveragePeakSpacing > 0 Then
            dblPeakBasedCount = (SignalTrace.FluidKick - SignalTrace.DataStart) / dblAveragePeakSpacing
        Else
            dblPeakBasedCount = 0
        End If
        Return dblPeakBasedCount
    End Function

    ''' <summary>
    ''' Centres a new spacing on the visible window. Example: a centre of 12.5 s at 1000 samples per
    ''' second with a spacing of 1000 gives 12500 - 500 = 12000, then clamped to
    ''' DataStart..FluidKick.
    ''' </summary>
    Private Sub bbiAdd_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        Dim CurrentCenterX As Double
        Dim CurrentMinX As Double
        Dim CurrentMaxX As Double
        Dim CurrentCenterY As Double
        Dim CurrentMinY As Double
        Dim CurrentMaxY As Double
        Dim NewStartTen As Double

        cfxStripChart.AxisX.GetScrollView(CurrentMinX, CurrentMaxX)

        CurrentCenterX = CurrentMinX + ((CurrentMaxX - CurrentMinX) / 2)

        NewStartTen = CurrentCenterX * ShotSampleRate
        NewStartTen = Math.Max(CInt(NewStartTen - (CDbl(TenCollarSpacing) / 2)), SignalTrace.DataStart)
        NewStartTen = Math.Min(NewStartTen, SignalTrace.FluidKick)

        AddCalliperSpacing(NewStartTen)

    End Sub

    ''' <summary>
    ''' Deletes the focused spacing, rebuilds SpacingsArray from the remaining rows in sorted grid
    ''' order, then reloads the grid, chart sections and markers. Focus then moves to the last row
    ''' that starts before the removed one, or starts at the same index and ends no later. If none
    ''' qualifies, this code leaves focus as it is.
    ''' </summary>
    Private Sub bbiRemove_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRemove.ItemClick
        Dim intFirstTen As Integer
        Dim intSecondTen As Integer
        Dim dr As DataRow

        With GridViewSpacings
            If .IsDataRow(.FocusedRowHandle) And TotalSpacings >= 1 Then
                Dim drSpacings As DataRow
                Dim intRowsCount As Integer
                Dim intFoundUniqueID As Integer
                Dim blnRowFound As Boolean
                Dim intSearchRowCount As Integer
                Dim intRowCount As Integer

                ' Both ends are read before DeleteRow, because deleting moves the focus.
                intFirstTen = GridViewSpacings.GetFocusedRowCellValue(GridViewSpacings.Columns("START TEN COLLAR SPACING"))
                intSecondTen = GridViewSpacings.GetFocusedRowCellValue(GridViewSpacings.Columns("END TEN COLLAR SPACING"))

                .DeleteRow(.FocusedRowHandle)

                TotalSpacings -= 1

                ' After the last removal the array becomes Nothing. PopulateGrid then runs its
                ' loop zero times.
                If TotalSpacings = 0 Then
                    SpacingsArray = Nothing
                Else
                    ' ReDim without Preserve starts an empty array, which is refilled from the
                    ' grid rows below.
                    ReDim SpacingsArray(0 To TotalSpacings - 1)
                    'next populate it from the grid with whats left
                    intRowsCount = 0
                    For intRowCount = 0 To GridViewSpacings.DataRowCount - 1
                        If GridViewSpacings.IsDataRow(intRowCount) Then

                            With SpacingsArray(intRowsCount)
                                dr = GridViewSpacings.GetDataRow(intRowCount)
                                .UniqueID = CType(dr("UNIQUE ID"), Integer)
                                .StartTenCollarSpacing = CType(dr("START TEN COLLAR SPACING"), Integer)
                                .EndTenCollarSpacing = CType(dr("END TEN COLLAR SPACING"), Integer)
                                .StartAtSeconds = CType(dr("START SPACING (seconds)"), Double)
                                .EndAtSeconds = CType(dr("END SPACING (seconds)"), Double)
                            End With

                            intRowsCount = intRowsCount + 1

                        End If

                    Next
                End If

                ' PopulateGrid reloads and re-sorts the table from the rebuilt array.
                ' UpdateChartSections reads the grid, so it must run after.
                PopulateGrid()
                UpdateChartSections()
                UpdateMarkersLabels()

                blnRowFound = False
                ' Scanning from the bottom finds the nearest qualifying row above the removed one
                ' in sorted order.
                For intSearchRowCount = GridViewSpacings.DataRowCount - 1 To 0 Step -1
                    If GridViewSpacings.IsDataRow(intSearchRowCount) Then
                        If Not blnRowFound Then
                            dr = GridViewSpacings.GetDataRow(intSearchRowCount)
                            If dr("START TEN COLLAR SPACING") < intFirstTen Then
                                .FocusedRowHandle = intSearchRowCount
                                blnRowFound = True
                                Exit For
                            ElseIf dr("START TEN COLLAR SPACING") = intFirstTen Then
                                If dr("END TEN COLLAR SPACING") <= intSecondTen Then
                                    .FocusedRowHandle = intSearchRowCount
                                    blnRowFound = True
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Next
            End If

        End With
    End Sub
End Class
