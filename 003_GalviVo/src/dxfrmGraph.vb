' Shows a chart of shot readings (pressure, return time, fluid depth or temperature) drawn from a
' grid view and data table that the caller passes in, and lets the user inspect and correct single
' points. The chart title given to the constructor is the key to everything. It decides which
' correction buttons appear, whether modifier-clicks edit pressures, and which drawing routine
' RedrawChart calls. Each chart point's Tag is read back as a grid row handle. UpdateInfo fills
' the info panel from that row and saves the handle in gcPointInfo.Tag, which the button handlers
' read later. Every correction ends with RedrawChart followed by UpdateInfo, so the chart and the
' panel both show the changed row. Print preview copies the chart into m_chart through a binary
' export and import, and PrintPage paints that copy.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO

Public Class dxfrmGraph

    ' =-=-=-=-=-=-=-=-=-=-= '
    ' CLASS LEVEL VARIABLES '
    ' =-=-=-=-=-=-=-=-=-=-= '
    Private gridView As GridView
    ''' <summary>
    ''' The caller's table. The correction buttons switch the ReadOnly flag of its manual columns
    ''' off for one copy and then back on.
    ''' </summary>
    Private FluidLevelsTable As DataTable
    ''' <summary>
    ''' Its lcCurrentFolderPath text is the folder prefix given to every shot-file helper called
    ''' from this form.
    ''' </summary>
    Private MainForm As dxfrmStartup 'Access to main the form, where the rest of the app lives...
    ''' <summary>
    ''' Passed unchanged, together with TotalShotsSelected, to whichever drawing routine RedrawChart
    ''' picks.
    ''' </summary>
    Private StartDateTime As DateTime
    Private TotalShotsSelected As Integer
    ''' <summary>
    ''' Compared against exact literal titles in the constructor, the mouse click handler and
    ''' RedrawChart. A title that matches none of them shows no correction buttons and makes
    ''' RedrawChart do nothing.
    ''' </summary>
    Private strChartTitle As String = ""

    '-=-=-=-=-=-=-=-=-=-
    ' CONSTRUCTORS & INIT
    '-=-=-=-=-=-=-=-=-=-

    Public Sub New(ByRef f As dxfrmStartup, ByRef View As GridView, ByVal Table As DataTable, ByVal Start As DateTime, ByVal NumShots As Integer, ByVal NumSeries As Int16, ByVal SeriesViewLabels() As String, ByVal ChartTitle As String)

        ' This call is required by the Windows Form Designer. 
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MainForm = f
        gridView = View
        FluidLevelsTable = Table
        StartDateTime = Start
        TotalShotsSelected = NumShots
        strChartTitle = ChartTitle

        ' Shows the first NumSeries checkboxes and labels them from SeriesViewLabels, so the array
        ' must hold at least that many entries (up to six). For example, NumSeries = 3 shows boxes
        ' 1 to 3 labelled with elements 0 to 2. Values above 6 show all six boxes, and zero or
        ' less shows none.
        If NumSeries >= 1 Then ceditViewSeries1.Visible = True : ceditViewSeries1.Text = SeriesViewLabels(0)
        If NumSeries >= 2 Then ceditViewSeries2.Visible = True : ceditViewSeries2.Text = SeriesViewLabels(1)
        If NumSeries >= 3 Then ceditViewSeries3.Visible = True : ceditViewSeries3.Text = SeriesViewLabels(2)
        If NumSeries >= 4 Then ceditViewSeries4.Visible = True : ceditViewSeries4.Text = SeriesViewLabels(3)
        If NumSeries >= 5 Then ceditViewSeries5.Visible = True : ceditViewSeries5.Text = SeriesViewLabels(4)
        If NumSeries >= 6 Then ceditViewSeries6.Visible = True : ceditViewSeries6.Text = SeriesViewLabels(5)

        ' Pressure titles only make the copy-to-MEP and clear-MEP buttons visible. Fluid depth
        ' titles only make the three count-to-MEC buttons visible. The return time chart on its
        ' own gets neither set.
        Select Case strChartTitle
            Case "Surface Pressure vs. Time"
                Me.sbtnGPtoMEP.Visible = True
                Me.sbtnClearMEP.Visible = True
            Case "Return Time vs. Time"
                ' No manual correction options...
            Case "Fluid Depth vs. Time"
                Me.sbtnRCCtoMEC.Visible = True
                Me.sbtnFCCtoMEC.Visible = True
                Me.sbtnAVCtoMEC.Visible = True
            Case "Surface Pressure and Return Time vs. Time"
                Me.sbtnGPtoMEP.Visible = True
                Me.sbtnClearMEP.Visible = True
            Case "Surface Pressure and Fluid Depth vs. Time"
                Me.sbtnGPtoMEP.Visible = True
                Me.sbtnClearMEP.Visible = True
                Me.sbtnRCCtoMEC.Visible = True
                Me.sbtnFCCtoMEC.Visible = True
                Me.sbtnAVCtoMEC.Visible = True
            Case "Return Time and Fluid Depth vs. Time"
                Me.sbtnRCCtoMEC.Visible = True
                Me.sbtnFCCtoMEC.Visible = True
                Me.sbtnAVCtoMEC.Visible = True
            Case "Temperature and Surface Pressure vs. Time"
                Me.sbtnGPtoMEP.Visible = True
                Me.sbtnClearMEP.Visible = True
            Case Else
                ' Nothing...
        End Select
    End Sub


    ' -=-=-=-=-=-=-
    ' EVENT METHODS
    ' -=-=-=-=-=-=-
    Private Sub dxfrmGraph_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' -- Print option...
        cfxGraph.Printer.Orientation = DravoTec.WinForms.PageOrientation.Landscape
    End Sub

    ''' <summary>
    ''' Hides the form rather than closing it, so the caller gets DialogResult.OK and the form
    ''' object stays usable.
    ''' </summary>
    Private Sub sbtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Shift-click and Ctrl-click edit the manual pressure only on the single "Surface Pressure vs.
    ''' Time" chart, and only when no other modifier is held. Every other click on a point just
    ''' shows its info. A click anywhere else hides the info panel.
    ''' </summary>
    Private Sub cfxGraph_MouseClick(ByVal sender As System.Object, ByVal e As DravoTec.WinForms.HitTestEventArgs) Handles cfxGraph.MouseClick
        ' -- Special mouse click shortcuts for the surface pressure graphs...
        If strChartTitle = "Surface Pressure vs. Time" And (My.Computer.Keyboard.AltKeyDown = False And My.Computer.Keyboard.ShiftKeyDown = True And My.Computer.Keyboard.CtrlKeyDown = False) Then
            ' -- Shift key click / set selected point's manual pressure entry to the surface pressure value...
            Dim DataPointRow As Integer

            Select Case e.HitType
                Case DravoTec.WinForms.HitType.Point
                    ' The point's Tag is converted to the grid row handle of the shot behind the
                    ' point.
                    DataPointRow = Convert.ToInt32(cfxGraph.Points(e.Series, e.Point).Tag)
                    ' The helper receives no row index, so the target row is passed to it by
                    ' focusing that row first.
                    gridView.FocusedRowHandle = DataPointRow
                    ' The last argument, False, copies the surface pressure into the manual entry;
                    ' True clears it, as in the Ctrl branch below.
                    CopyToManualPressure_SingleRow(gridView, MainForm.lcCurrentFolderPath.Text, MainForm, FluidLevelsTable, False)
                    ' Redraw comes before UpdateInfo so the chart and the panel both show the new
                    ' manual pressure.
                    RedrawChart()
                    UpdateInfo(DataPointRow)
            End Select
        ElseIf strChartTitle = "Surface Pressure vs. Time" And (My.Computer.Keyboard.AltKeyDown = False And My.Computer.Keyboard.ShiftKeyDown = False And My.Computer.Keyboard.CtrlKeyDown = True) Then
            ' -- CTRL key click / set selected point's manual pressure entry to null (0)...
            Dim DataPointRow As Integer

            ' With Ctrl held, a click that misses a point does nothing, and the info panel keeps
            ' its current contents.
            Select Case e.HitType
                Case DravoTec.WinForms.HitType.Point
                    DataPointRow = Convert.ToInt32(cfxGraph.Points(e.Series, e.Point).Tag)
                    gridView.FocusedRowHandle = DataPointRow
                    CopyToManualPressure_SingleRow(gridView, MainForm.lcCurrentFolderPath.Text, MainForm, FluidLevelsTable, True)
                    RedrawChart()
                    UpdateInfo(DataPointRow)
            End Select
        ElseIf e.HitType = DravoTec.WinForms.HitType.Point Then
            Dim DataPointRow As Integer = Convert.ToInt32(cfxGraph.Points(e.Series, e.Point).Tag)
            UpdateInfo(DataPointRow)
        Else
            ' Hiding the panel leaves gcPointInfo.Tag unchanged, so it still holds the last row
            ' shown.
            Me.gcPointInfo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A double-click opens the full shot dialog for that row. The chart is redrawn only if that
    ''' dialog returns OK.
    ''' </summary>
    Private Sub cfxGraph_MouseDoubleClick(ByVal sender As Object, ByVal e As DravoTec.WinForms.HitTestEventArgs) Handles cfxGraph.MouseDoubleClick
        Select Case e.HitType
            Case DravoTec.WinForms.HitType.Point
                Dim DataPointRow As Integer = Convert.ToInt32(cfxGraph.Points(e.Series, e.Point).Tag)
                UpdateInfo(DataPointRow)
                gridView.FocusedRowHandle = DataPointRow
                Dim objResult As DialogResult = DisplaySelectedShot(gridView, MainForm, FluidLevelsTable)
                If objResult = Windows.Forms.DialogResult.OK Then
                    ' -- Redraw the chart with the changes...
                    RedrawChart()
                    UpdateInfo(DataPointRow)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Passes the chart's current title text back into the drawing routine, so the displayed title
    ''' is kept, and gives empty strings for the next two arguments. Any title not listed here
    ''' leaves the chart as it is.
    ''' </summary>
    Private Sub RedrawChart()
        Select Case strChartTitle
            Case "Surface Pressure vs. Time"
                DrawPressureGraph(Me.cfxGraph, gridView, TotalShotsSelected, StartDateTime, Me.cfxGraph.Titles(0).Text, "", "", Me.picGraph, Me.imagesGraphs, Me)
            Case "Return Time vs. Time"
                DrawReturnTimesGraph(Me.cfxGraph, gridView, TotalShotsSelected, StartDateTime, Me.cfxGraph.Titles(0).Text, "", "", Me.picGraph, Me.imagesGraphs, Me)
            Case "Fluid Depth vs. Time"
                DrawFluidDepthsGraph(Me.cfxGraph, gridView, TotalShotsSelected, StartDateTime, Me.cfxGraph.Titles(0).Text, "", "", Me.picGraph, Me.imagesGraphs, Me)
            Case "Surface Pressure and Return Time vs. Time"
                DrawPressuresAndReturnTimesGraph(Me.cfxGraph, gridView, TotalShotsSelected, StartDateTime, Me.cfxGraph.Titles(0).Text, "", "", Me.picGraph, Me.imagesGraphs, Me)
            Case "Surface Pressure and Fluid Depth vs. Time"
                DrawPressuresAndFluidDepthsGraph(Me.cfxGraph, gridView, TotalShotsSelected, StartDateTime, Me.cfxGraph.Titles(0).Text, "", "", Me.picGraph, Me.imagesGraphs, Me)
            Case "Return Time and Fluid Depth vs. Time"
                DrawReturnTimesAndFluidDepthsGraph(Me.cfxGraph, gridView, TotalShotsSelected, StartDateTime, Me.cfxGraph.Titles(0).Text, "", "", Me.picGraph, Me.imagesGraphs, Me)
            Case "Temperature and Surface Pressure vs. Time"
                DrawTemperaturesAndPressuresGraph(Me.cfxGraph, gridView, TotalShotsSelected, StartDateTime, Me.cfxGraph.Titles(0).Text, "", "", Me.picGraph, Me.imagesGraphs, Me)
        End Select
    End Sub

    ''' <summary>
    ''' i is a grid row handle, not a table index. Every column named below must exist in the row's
    ''' table.
    ''' </summary>
    Private Sub UpdateInfo(ByVal i As Integer)
        Dim objDataRow As DataRow = gridView.GetDataRow(i)
        ' U.W.I. and NOTES are assigned without a format string, so they depend on VB's implicit
        ' conversion to String.
        Me.lcUWI.Text = objDataRow("U.W.I.")
        Me.lcShotDate.Text = String.Format("{0:yyyy-MMM-dd}", objDataRow("DATE - TIME"))
        Me.lcShotTime.Text = String.Format("{0:HH:mm:ss}", objDataRow("DATE - TIME"))
        ' For example, 1234.5 shows as "ELNOTIX: 1,234.50 kPag".
        Me.lcPressure.Text = String.Format("ELNOTIX: {0:###,##0.00} kPag", objDataRow("PRESSURE (kPag)"))
        ' Uses the same number pattern as the pressure line above; for example, 0 shows as "MEP:
        ' 0.00 kPag".
        Me.lcManuallyEnteredPressure.Text = String.Format("MEP: {0:###,##0.00} kPag", objDataRow("MANUALLY ENTERED PRESSURE"))
        Me.lcTemperature.Text = String.Format("{0:0.0} ° Celsius", objDataRow("TEMPERATURE (Celsius)"))
        ' Rounds to four decimals; for example, 1.23456 shows as "RT: 1.2346 sec.".
        Me.lcReturnTime.Text = String.Format("RT: {0:0.0000} sec.", objDataRow("RETURN TIME (seconds)"))
        ' The three calliper or velocity counts and the manual count all use three decimals; for
        ' example, 12.5 shows as "FCC: 12.500 jts.".
        Me.lcFixedCalliperCount.Text = String.Format("FCC: {0:0.000} jts.", objDataRow("FIXED CALLIPER COUNT"))
        Me.lcRollingCalliperCount.Text = String.Format("RCC: {0:0.000} jts.", objDataRow("ROLLING CALLIPER COUNT"))
        Me.lcAcousticVelocityCount.Text = String.Format("AVC: {0:0.000} jts.", objDataRow("ACOUSTIC VELOCITY COUNT"))
        Me.lcManuallyEnteredCount.Text = String.Format("MEC: {0:0.000} jts.", objDataRow("MANUALLY ENTERED COUNT"))
        Me.lcNotes.Text = objDataRow("NOTES")
        Me.lcNotes.ToolTip = Me.lcNotes.Text
        Me.gcPointInfo.Visible = True
        ' The correction buttons read this handle back with Val to know which row to act on.
        Me.gcPointInfo.Tag = i
    End Sub

    Private Sub ceditViewSeries1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ceditViewSeries1.CheckedChanged
        ' The guard stops a visible checkbox from indexing a series the current chart does not
        ' have.
        If Me.cfxGraph.Series.Count >= 1 Then
            ' Changes are skipped while the form is disabled, so no redraw runs in that state.
            If Me.Enabled Then
                Me.cfxGraph.Series(0).Visible = Me.ceditViewSeries1.Checked
                RedrawChart()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as series 1, but for series index 1.
    ''' </summary>
    Private Sub ceditViewSeries2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ceditViewSeries2.CheckedChanged
        If Me.cfxGraph.Series.Count >= 2 Then
            If Me.Enabled Then
                Me.cfxGraph.Series(1).Visible = Me.ceditViewSeries2.Checked
                RedrawChart()
            End If
        End If
    End Sub

    Private Sub ceditViewSeries3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ceditViewSeries3.CheckedChanged
        If Me.cfxGraph.Series.Count >= 3 Then
            If Me.Enabled Then
                Me.cfxGraph.Series(2).Visible = Me.ceditViewSeries3.Checked
                RedrawChart()
            End If
        End If
    End Sub

    Private Sub ceditViewSeries4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ceditViewSeries4.CheckedChanged
        If Me.cfxGraph.Series.Count >= 4 Then
            If Me.Enabled Then
                Me.cfxGraph.Series(3).Visible = Me.ceditViewSeries4.Checked
                RedrawChart()
            End If
        End If
    End Sub

    Private Sub ceditViewSeries5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ceditViewSeries5.CheckedChanged
        If Me.cfxGraph.Series.Count >= 5 Then
            If Me.Enabled Then
                Me.cfxGraph.Series(4).Visible = Me.ceditViewSeries5.Checked
                RedrawChart()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The sixth and last toggle. Any series past index 5 has no checkbox.
    ''' </summary>
    Private Sub ceditViewSeries6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ceditViewSeries6.CheckedChanged
        If Me.cfxGraph.Series.Count >= 6 Then
            If Me.Enabled Then
                Me.cfxGraph.Series(5).Visible = Me.ceditViewSeries6.Checked
                RedrawChart()
            End If
        End If
    End Sub

    ' -= PRINTING =-
    ' The following three procedures are hard coded for the specific graph report and are not intended to be reused...

    Private m_chart As DravoTec.WinForms.Chart
    Private m_pageHeight As Integer
    Private m_Document As Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Handler for m_Document.PrintPage. It resizes the copied chart to the page margins before
    ''' painting it, and never sets HasMorePages, so the output is one page.
    ''' </summary>
    Private Sub PrintPage(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        ' print your page here
        m_chart.Width = ev.MarginBounds.Width
        m_chart.Height = ev.MarginBounds.Height

        ' Applies the new width and height right away so the layout fits the page before Paint
        ' runs.
        m_chart.UpdateSizeNow()
        Dim x As Double, y As Double, width As Double, height As Double
        Dim xmin As Double = m_chart.AxisX.Min
        Dim xmax As Double = m_chart.AxisX.Max
        m_chart.AxisX.GetScrollView(x, width)
        m_chart.AxisY.GetScrollView(y, height)
        Dim ymin As Double = m_chart.AxisY.Min
        Dim ymax As Double = m_chart.AxisY.Max

        ' Paints the copy into the margin rectangle of the page graphics, leaving the on-screen
        ' chart untouched.
        m_chart.Paint(ev.Graphics, New Rectangle(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height), DravoTec.WinForms.PaintStyles.Control)
    End Sub

    Private Sub sbtnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnPrintPreview.Click
        ' Stops early when no printer is installed, before any copy or document is created.
        If Printing.PrinterSettings.InstalledPrinters.Count = 0 Then
            XtraMessageBox.Show("Unable to preview the plot because there is no default printer installed." & vbNewLine & vbNewLine & "Please make sure that there's a default printer installed before re-accessing this function." & vbNewLine & vbNewLine, "Print Preview Plot - Failed!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The progress form is shown modeless. The DoEvents calls on both sides let it paint
        ' before the slow export and report setup.
        Dim frmProgress As New dxfrmProgress
        frmProgress.sbtnAbort.Visible = False
        frmProgress.picWait.Image = My.Resources.Hourglass
        frmProgress.lcProgressMessage.Text = "Preparing print preview..."
        frmProgress.lcSubMessage.Text = ""
        frmProgress.pbcShowProgress.Visible = False
        Application.DoEvents()
        frmProgress.Show(Me)
        frmProgress.Refresh()
        Application.DoEvents()

        ' Duplicate the existing chart:
        Dim ms As New MemoryStream()
        ' Export and Import through a memory stream make an independent copy of the chart. The
        ' margin and border changes below therefore affect only the printout.
        Me.cfxGraph.Export(DravoTec.WinForms.FileFormat.Binary, ms)
        ' The stream is rewound after the export; otherwise the import would start reading at its
        ' end.
        ms.Position = 0
        m_chart = New DravoTec.WinForms.Chart()
        m_chart.Import(DravoTec.WinForms.FileFormat.Binary, ms)

        ' Format the report chart:
        m_chart.Border = New DravoTec.WinForms.Adornments.ImageBorder(DravoTec.WinForms.Adornments.ImageBorderType.LinearDiagonalDown, Color.Transparent)
        ' Margin values apply only to the printed copy and shape its plot area on the page.
        m_chart.PlotAreaMargin.Top = 2
        m_chart.PlotAreaMargin.Bottom = 8
        m_chart.PlotAreaMargin.Left = 23
        m_chart.PlotAreaMargin.Right = 2
        m_chart.UpdateSizeNow()
        m_chart.Refresh()
        m_chart.AxisX.SetScrollView(0, 0)
        m_chart.AxisY.SetScrollView(0, 0)
        m_chart.Border.Color = Color.Transparent

        ' Create the report:
        m_Document = New Drawing.Printing.PrintDocument
        m_Document.DefaultPageSettings.Landscape = True
        m_Document.DocumentName = "Chart"
        ' The page handler is wired before the report is built around this document, so the
        ' preview renders the chart through PrintPage.
        AddHandler m_Document.PrintPage, AddressOf PrintPage
        Dim rptPreview As xrBlankChartReport = New xrBlankChartReport(m_Document)

        frmProgress.Close()
        frmProgress.Dispose()

        ' The preview dialog is modal, so everything disposed below stays alive until the user
        ' closes it.
        rptPreview.ShowPreviewDialog()

        rptPreview.Dispose()

        m_Document.Dispose()
        m_chart.Dispose()

        ' FORCE CLEAN UP / RECLAIM MEMORY
        GC.Collect()
    End Sub

    ' -= BUTTON PRESSES =- 

    Private Sub sbtnGPtoMEP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnGPtoMEP.Click
        ' Copies one column's values to a different table column...
        Dim DataPointRow As Integer = Val(Me.gcPointInfo.Tag)
        ' IsDataRow rejects handles that do not belong to a data row, so nothing is focused or
        ' changed for them.
        If gridView.IsDataRow(DataPointRow) = True Then
            gridView.FocusedRowHandle = DataPointRow
            ' The manual pressure column is writable only for the duration of this one copy and is
            ' set back to read-only right after.
            FluidLevelsTable.Columns("MANUALLY ENTERED PRESSURE").ReadOnly = False
            Dim DataRow As DataRow = gridView.GetDataRow(DataPointRow)
            ' The shot file path is the folder text joined with the row's FILE NAME. The helper
            ' copies PRESSURE into MANUALLY ENTERED PRESSURE for that single row.
            CopyColumnValues_SingleRow(gridView, MainForm.lcCurrentFolderPath.Text & DataRow.Item("FILE NAME"), DataPointRow, "PRESSURE (kPag)", "MANUALLY ENTERED PRESSURE", False, 0)
            FluidLevelsTable.Columns("MANUALLY ENTERED PRESSURE").ReadOnly = True
            RedrawChart()
            UpdateInfo(DataPointRow)
            ' Gives focus back to this form after the update.
            Me.Activate()
            Me.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Has the same effect as Ctrl-clicking a point. The helper gets the folder path without a file
    ''' name, plus the main form and the table.
    ''' </summary>
    Private Sub sbtnClearMEP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnClearMEP.Click
        ' Set manual pressure entry to NULL (0) value...
        Dim DataPointRow As Integer = Val(Me.gcPointInfo.Tag)
        gridView.FocusedRowHandle = DataPointRow
        CopyToManualPressure_SingleRow(gridView, MainForm.lcCurrentFolderPath.Text, MainForm, FluidLevelsTable, True)
        RedrawChart()
        UpdateInfo(DataPointRow)
        Me.Activate()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Each of the three count buttons writes into the same MANUALLY ENTERED COUNT column, so the
    ''' last one pressed wins. For example, pressing RCC and then FCC leaves the fixed calliper
    ''' value.
    ''' </summary>
    Private Sub sbtnRCCtoMEC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnRCCtoMEC.Click
        ' Copies one column's values to a different table column...
        Dim DataPointRow As Integer = Val(Me.gcPointInfo.Tag)
        If gridView.IsDataRow(DataPointRow) = True Then
            gridView.FocusedRowHandle = DataPointRow
            FluidLevelsTable.Columns("MANUALLY ENTERED COUNT").ReadOnly = False
            Dim DataRow As DataRow = gridView.GetDataRow(DataPointRow)
            ' Copies ROLLING CALLIPER COUNT into MANUALLY ENTERED COUNT for the stored row only.
            CopyColumnValues_SingleRow(gridView, MainForm.lcCurrentFolderPath.Text & DataRow.Item("FILE NAME"), DataPointRow, "ROLLING CALLIPER COUNT", "MANUALLY ENTERED COUNT", False, 0)
            FluidLevelsTable.Columns("MANUALLY ENTERED COUNT").ReadOnly = True
            RedrawChart()
            UpdateInfo(DataPointRow)
            Me.Activate()
            Me.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the RCC button, but the source is the fixed calliper count.
    ''' </summary>
    Private Sub sbtnFCCtoMEC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnFCCtoMEC.Click
        ' Copies one column's values to a different table column...
        Dim DataPointRow As Integer = Val(Me.gcPointInfo.Tag)
        If gridView.IsDataRow(DataPointRow) = True Then
            gridView.FocusedRowHandle = DataPointRow
            FluidLevelsTable.Columns("MANUALLY ENTERED COUNT").ReadOnly = False
            Dim DataRow As DataRow = gridView.GetDataRow(DataPointRow)
            CopyColumnValues_SingleRow(gridView, MainForm.lcCurrentFolderPath.Text & DataRow.Item("FILE NAME"), DataPointRow, "FIXED CALLIPER COUNT", "MANUALLY ENTERED COUNT", False, 0)
            FluidLevelsTable.Columns("MANUALLY ENTERED COUNT").ReadOnly = True
            RedrawChart()
            UpdateInfo(DataPointRow)
            Me.Activate()
            Me.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the RCC button, but the source is the acoustic velocity count.
    ''' </summary>
    Private Sub sbtnAVCtoMEC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnAVCtoMEC.Click
        ' Copies one column's values to a different table column...
        Dim DataPointRow As Integer = Val(Me.gcPointInfo.Tag)
        If gridView.IsDataRow(DataPointRow) = True Then
            gridView.FocusedRowHandle = DataPointRow
            FluidLevelsTable.Columns("MANUALLY ENTERED COUNT").ReadOnly = False
            Dim DataRow As DataRow = gridView.GetDataRow(DataPointRow)
            CopyColumnValues_SingleRow(gridView, MainForm.lcCurrentFolderPath.Text & DataRow.Item("FILE NAME"), DataPointRow, "ACOUSTIC VELOCITY COUNT", "MANUALLY ENTERED COUNT", False, 0)
            FluidLevelsTable.Columns("MANUALLY ENTERED COUNT").ReadOnly = True
            RedrawChart()
            UpdateInfo(DataPointRow)
            Me.Activate()
            Me.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens the manual readings editor for the stored row, passing this form in. Afterward the
    ''' chart is redrawn and the panel refreshed, whatever was changed.
    ''' </summary>
    Private Sub sbtnEnterManualReadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnEnterManualReadings.Click
        ' Allows the user to manually edit all of the ELNOTIX readings for a given shot in a grid interface...
        Dim DataPointRow As Integer = Val(Me.gcPointInfo.Tag)
        If gridView.IsDataRow(DataPointRow) = True Then
            gridView.FocusedRowHandle = DataPointRow
            ' The row is passed to the editor by focusing it first, as with the other helpers,
            ' along with the folder path and the table.
            EditShotFileManualReadings(gridView, MainForm.lcCurrentFolderPath.Text, Me, FluidLevelsTable)
            RedrawChart()
            UpdateInfo(DataPointRow)
            Me.Activate()
            Me.BringToFront()
        End If
    End Sub

End Class
