Imports System.IO
Imports DevExpress.XtraEditors

''' <summary>
''' The main window: lists the NRT shot files of one folder in the grid and runs every job on the
''' focused row or on the SELECTED rows.
''' </summary>
Public Class dxfrmStartup

    ''' <summary>
    ''' The grid's table. Every column but SELECTED is read-only; a job unlocks a column only while
    ''' it writes into it.
    ''' </summary>
    Friend ShotData As DataTable

    ''' <summary>
    ''' Builds the table before binding the grid. SELECTED is the only column created editable,
    ''' since AddColumn's read-only flag defaults to True. The grid's columns are generated from the
    ''' table, so the date format can only be set after they exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ShotData = New DataTable("ShotData")
        AddColumn("SELECTED", GetType(Boolean), False)
        AddColumn("FILE NAME", GetType(String))
        AddColumn("DATE - TIME", GetType(DateTime))
        AddColumn("U.W.I.", GetType(String))
        AddColumn("WELL NAME", GetType(String))
        AddColumn("NOTES", GetType(String))
        AddColumn("PRESSURE (kPag)", GetType(Double))
        AddColumn("MANUALLY ENTERED PRESSURE", GetType(Double))
        AddColumn("TEMPERATURE (Celsius)", GetType(Double))
        AddColumn("START OF DATA", GetType(Integer))
        AddColumn("FLUID KICK", GetType(Integer))
        AddColumn("RETURN TIME (seconds)", GetType(Double))
        AddColumn("TEN COLLAR SPACING START", GetType(Integer))
        AddColumn("TEN COLLAR SPACING END", GetType(Integer))
        AddColumn("FIXED CALLIPER COUNT", GetType(Double))
        AddColumn("ROLLING CALLIPER COUNT", GetType(Double))
        AddColumn("ACOUSTIC VELOCITY COUNT", GetType(Double))
        AddColumn("MANUALLY ENTERED COUNT", GetType(Double))

        GridControl1.DataSource = ShotData
        ' Creates the grid's columns from the bound table's fields. The lookup of "DATE - TIME"
        ' below needs this call to have run first.
        GridControl1.DefaultView.PopulateColumns()
        With GridView1.Columns("DATE - TIME").DisplayFormat
            .FormatType = DevExpress.Utils.FormatType.DateTime
            ' Shows a three-letter month, two spaces, then 24-hour time. LoadFolder uses the same
            ' layout for the shot time passed to the rolling count window.
            .FormatString = "{0:yyyy-MMM-dd  HH:mm:ss}"
        End With
    End Sub

    ''' <summary>
    ''' The caption repeats the column name. The grid's headers, and the names that other code looks
    ''' up, are therefore the same strings.
    ''' </summary>
    Private Sub AddColumn(ByVal name As String, ByVal type As Type, Optional ByVal ro As Boolean = True)
        ShotData.Columns.Add(New DataColumn(name, type) With {.Caption = name, .ReadOnly = ro})
    End Sub

#Region "Folder"

    ''' <summary>
    ''' Starts in the saved start folder. The personal documents folder is used when the setting is
    ''' blank or names a folder that no longer exists.
    ''' </summary>
    Private Sub dxfrmStartup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title
        Dim strFolder As String = My.Settings.ApplicationStartFolderPath
        If strFolder = "" OrElse Not Directory.Exists(strFolder) Then strFolder = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        LoadFolder(strFolder)
    End Sub

    ''' <summary>
    ''' Lists every file of the folder that passes IsValidFileNRT, in shot-time order; other files
    ''' are left out. Unless the start folder is fixed, the folder becomes the next start folder.
    ''' </summary>
    Friend Sub LoadFolder(ByVal strFolderPath As String)
        ' The folder label must end in a separator. Other jobs build file paths by appending a
        ' grid file name directly to lcCurrentFolderPath.Text.
        If Not strFolderPath.EndsWith("\") Then strFolderPath &= "\"
        lcCurrentFolderPath.Text = strFolderPath

        ' Clear drops the rows but keeps the columns and their read-only flags.
        ShotData.Clear()
        GridControl1.BeginInit()
        ' Only the folder's top level is read, whatever the extension. IsValidFileNRT alone
        ' decides which files are listed.
        For Each strFile As String In Directory.GetFiles(strFolderPath)
            Dim strErrorMessage As String = ""
            Dim FileBytes() As Byte = IsValidFileNRT(strFile, strErrorMessage)
            ' A file is listed only when it yields bytes and no error message. Files that fail are
            ' skipped silently here; ReadShotFile is the path that reports errors.
            If FileBytes.Length > 0 And strErrorMessage.Length = 0 Then
                Dim Shot As New ShotFileInfo_type
                ' The third argument is False here, but True in ReadShotFile, whose samples a
                ' rewrite needs. The listing uses only header and analysis values.
                ParseFileBytes(FileBytes, Shot, False)
                ' Values are set before Rows.Add, while the read-only columns still accept them.
                Dim dr As DataRow = ShotData.NewRow
                dr("SELECTED") = False
                dr("FILE NAME") = Path.GetFileName(strFile)
                dr("DATE - TIME") = Shot.ShotHeader.Time.DateTime
                ' Formatting through "{0}" turns a Nothing field into "" so Trim cannot fail. The
                ' same is done for the well name and notes.
                dr("U.W.I.") = String.Format("{0}", Shot.ShotHeader.Well.UWI).Trim
                dr("WELL NAME") = String.Format("{0}", Shot.ShotHeader.Well.Name).Trim
                dr("NOTES") = String.Format("{0}", Shot.ShotHeader.DataHeader.Notes).Trim
                dr("PRESSURE (kPag)") = Shot.Pressure
                dr("MANUALLY ENTERED PRESSURE") = Shot.AnalysisInfo.ManuallyEnteredPressure
                dr("TEMPERATURE (Celsius)") = Shot.Temperature
                dr("START OF DATA") = Shot.AnalysisInfo.DataStart
                dr("FLUID KICK") = Shot.AnalysisInfo.FluidKick
                dr("RETURN TIME (seconds)") = Shot.AnalysisInfo.ReturnTime
                dr("TEN COLLAR SPACING START") = Shot.AnalysisInfo.StartTenCollarSpacing
                dr("TEN COLLAR SPACING END") = Shot.AnalysisInfo.EndTenCollarSpacing
                dr("FIXED CALLIPER COUNT") = Shot.AnalysisInfo.FixedCalliperCount
                dr("ROLLING CALLIPER COUNT") = Shot.AnalysisInfo.RollingCalliperCount
                dr("ACOUSTIC VELOCITY COUNT") = Shot.AnalysisInfo.AcousticVelocityCount
                dr("MANUALLY ENTERED COUNT") = Shot.AnalysisInfo.ManuallyEnteredCount
                ' Once the row is added, its read-only cells reject writes. Every job below
                ' therefore unlocks a column only around its own assignment.
                ShotData.Rows.Add(dr)
            End If
        Next
        GridControl1.EndInit()
        GridControl1.RefreshDataSource()

        With GridView1
            ' Re-sorts by shot time after each load, dropping any sort the user chose. Row handles
            ' then run oldest to newest in the view the jobs walk.
            .BeginDataUpdate()
            Try
                .ClearSorting()
                .Columns("DATE - TIME").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            Finally
                .EndDataUpdate()
            End Try
        End With

        ' When the start folder is fixed, browsing elsewhere does not change the folder used at
        ' the next start.
        If Not My.Settings.FixedApplicationStartFolder Then
            My.Settings.ApplicationStartFolderPath = strFolderPath
            My.Settings.Save()
        End If
    End Sub

    Private Sub bbiOpenFolder_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenFolder.ItemClick
        FolderBrowserDialog1.SelectedPath = lcCurrentFolderPath.Text
        ' Browsing opens at the folder already listed. Cancelling leaves the grid as it is.
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then LoadFolder(FolderBrowserDialog1.SelectedPath)
    End Sub

#End Region

#Region "Helpers"

    ''' <summary>
    ''' Counts the ticked data rows of the view, skipping group rows. On zero it warns under the
    ''' given caption, so callers simply exit when it returns 0.
    ''' </summary>
    Private Function SelectedShotCount(ByVal strCaption As String) As Integer
        Dim Count As Integer = 0
        For i As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(i) AndAlso GridView1.GetDataRow(i).Item("SELECTED") = True Then Count += 1
        Next
        If Count = 0 Then XtraMessageBox.Show("There are no Shots that are SELECTED!", strCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return Count
    End Function

    ''' <summary>
    ''' Callers pair a False call with a True call around their writes, so the columns end locked
    ''' again.
    ''' </summary>
    Private Sub SetColumnsReadOnly(ByVal Columns As IEnumerable(Of String), ByVal ro As Boolean)
        For Each col As String In Columns
            ShotData.Columns(col).ReadOnly = ro
        Next
    End Sub

    ''' <summary>
    ''' Reads and parses one shot file (samples included, which a rewrite needs); False after telling
    ''' the user why the file cannot be read.
    ''' </summary>
    Friend Shared Function ReadShotFile(ByVal strFileName As String, ByRef Shot As ShotFileInfo_type) As Boolean
        ' Shot.FileName is set even when reading fails. A later WriteShotFile on the same Shot
        ' would target that path.
        Dim strErrorMessage As String = ""
        Dim FileBytes() As Byte = IsValidFileNRT(strFileName, strErrorMessage)
        Shot.FileName = strFileName
        If FileBytes.Length > 0 And strErrorMessage.Length = 0 Then
            ParseFileBytes(FileBytes, Shot, True)
            Return True
        End If
        ' The caption names the failing file. Batch callers that loop over rows therefore show one
        ' message per unreadable file and move on.
        XtraMessageBox.Show(strErrorMessage, String.Format("{0} - Problem opening data file!", strFileName), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function

    ''' <summary>
    ''' Rebuilds the whole file from the Shot's parts and overwrites it. The False argument replaces
    ''' the file rather than appending to it. Any exception is reported to the user and turned into
    ''' a False result.
    ''' </summary>
    Friend Shared Function WriteShotFile(ByVal Shot As ShotFileInfo_type) As Boolean
        Try
            My.Computer.FileSystem.WriteAllBytes(Shot.FileName, CreateBinaryFileBytesNRT(Shot.DeviceInfo, Shot.Coefficients, Shot.ShotHeader, Shot.JustShotDataBytes, Shot.DataSamples, True, Shot.AnalysisInfo, True, Shot.CalliperPoints), False)
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(String.Format("Unable to update file ({0})!", Shot.FileName) & vbCrLf & vbCrLf & ex.Message, "Update failed!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function

#End Region

#Region "Shot jobs"

    Private Sub bbiViewShot_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiViewShot.ItemClick
        DisplaySelectedShot(GridView1, Me, ShotData)
    End Sub

    Private Sub bbiRollingCount_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRollingCount.ItemClick
        PerformRollingCount()
    End Sub

    ''' <summary>
    ''' Opens the rolling calliper count of the focused shot; on Accept its count and spacings go
    ''' into the file (analysis info, calliper points) and into the grid row.
    ''' </summary>
    Friend Sub PerformRollingCount()
        ' Works on the focused row only. A group row, or no focus at all, fails IsDataRow and ends
        ' the job quietly.
        Dim rowIndex As Integer = GridView1.FocusedRowHandle
        If Not GridView1.IsDataRow(rowIndex) Then Exit Sub
        Dim dr As DataRow = GridView1.GetDataRow(rowIndex)
        Dim Shot As New ShotFileInfo_type
        If Not ReadShotFile(lcCurrentFolderPath.Text & dr("FILE NAME"), Shot) Then Exit Sub

        ' The progress window is modeless. Refresh and DoEvents let it paint before
        ' DisplayCountingTraces, which receives it and does the long trace setup.
        Dim pf As New dxfrmProgress
        pf.lcProgressMessage.Text = "Loading Shot Information..."
        pf.lcSubMessage.Text = ""
        pf.pbcShowProgress.Visible = False
        pf.Show(Me)
        pf.Refresh()
        Application.DoEvents()

        ' The sample rate is divided by 1000 as a Single, so a SampleRate of 250 is passed as
        ' 0.25.
        Dim frm As New dxfrmRollingCount(Shot.CalliperPoints, CSng(Shot.ShotHeader.SampleRate) / 1000, GridView1)
        With frm
            .strUWI = String.Format("{0}", Shot.ShotHeader.Well.UWI)
            .strShotDateTime = String.Format("{0:yyyy-MMM-dd  HH:mm:ss}", Shot.ShotHeader.Time.DateTime)
            ' Rounds to one decimal with thousands grouping, so 12345.67 shows as "12,345.7 kPag".
            .strPressure = String.Format("{0:###,##0.0} kPag", Shot.Pressure)
            .strNotes = String.Format("{0}", Shot.ShotHeader.DataHeader.Notes)
            .SignalTrace.DataStart = Shot.AnalysisInfo.DataStart
            .SignalTrace.FluidKick = Shot.AnalysisInfo.FluidKick
            .SignalTrace.ReturnTime = Shot.AnalysisInfo.ReturnTime
            .SignalTrace.StartTenCollarSpacing = Shot.AnalysisInfo.StartTenCollarSpacing
            .SignalTrace.EndTenCollarSpacing = Shot.AnalysisInfo.EndTenCollarSpacing
            .SignalTrace.FixedCalliperCount = Shot.AnalysisInfo.FixedCalliperCount
            .SignalTrace.AcousticVelocityCount = Shot.AnalysisInfo.AcousticVelocityCount
            .SignalTrace.RollingCalliperCount = Shot.AnalysisInfo.RollingCalliperCount
            .SignalTrace.ManuallyEnteredCount = Shot.AnalysisInfo.ManuallyEnteredCount
            .SignalTrace.ManuallyEnteredPressure = Shot.AnalysisInfo.ManuallyEnteredPressure
            .SignalTrace.Pressure = Shot.Pressure
            .SignalTrace.Temperature = Shot.Temperature
            .ShotFileFolder = lcCurrentFolderPath.Text
            .ShotFileName = dr("FILE NAME")
            ' Row handles, not file names, tell the window where this shot and its neighbours with
            ' a rolling count sit in the grid. The handles stay valid only while the sort made in
            ' LoadFolder holds.
            .CurrentRow = rowIndex
            .PreviousRowRCC = NearestRowWithRCC(dr("DATE - TIME"), -1)
            .NextRowRCC = NearestRowWithRCC(dr("DATE - TIME"), 1)
            ' The clone commands show only where there is a shot to clone from.
            .bbiClonePrevious.Visibility = If(.PreviousRowRCC >= 0, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
            .bbiCloneNext.Visibility = If(.NextRowRCC >= 0, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
            ' "Clone other" needs just one neighbour with a count, on either side.
            .bbiCloneOther.Visibility = If(.PreviousRowRCC >= 0 Or .NextRowRCC >= 0, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
            .DisplayCountingTraces(Shot.DataSamples, pf, Shot.ShotHeader)
            ' The progress window is closed only after the traces are drawn. It stays on screen
            ' through the slowest step.
            .ztbcZoomFactor.Value = CInt(My.Settings.RollingCalliperCount_ZoomFactor)
            pf.Close()
            pf.Dispose()

            ' Anything other than OK discards the edits; neither the file nor the grid is touched.
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' The spacings go back to the file as start/end pairs of sample indices.
                Dim Points As New List(Of Integer)
                ' The spacing rows are flattened in grid order. For example, rows (100, 900) and
                ' (1200, 2000) give the points 100, 900, 1200, 2000.
                For i As Integer = 0 To .GridViewSpacings.DataRowCount - 1
                    If .GridViewSpacings.IsDataRow(i) Then
                        Points.Add(.GridViewSpacings.GetDataRow(i).Item("START TEN COLLAR SPACING"))
                        Points.Add(.GridViewSpacings.GetDataRow(i).Item("END TEN COLLAR SPACING"))
                    End If
                Next
                Shot.CalliperPoints = Points.ToArray
                ' Stored to three decimals, so 57.12349 becomes 57.123. The grid row receives the
                ' same rounded value as the file.
                Shot.AnalysisInfo.RollingCalliperCount = Math.Round(.SignalTrace.RollingCalliperCount, 3)
                ShotData.Columns("ROLLING CALLIPER COUNT").ReadOnly = False
                dr("ROLLING CALLIPER COUNT") = Shot.AnalysisInfo.RollingCalliperCount
                ShotData.Columns("ROLLING CALLIPER COUNT").ReadOnly = True
                ' The file is rewritten from the Shot read at the start, with its samples, plus
                ' the new points and count.
                WriteShotFile(Shot)
            End If
        End With
        ' The window is disposed whether the user accepted or cancelled.
        frm.Close()
        frm.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' The row handle of the chronologically nearest earlier (Direction -1) or later (+1) shot that
    ''' has a rolling calliper count, or -1 when there is none.
    ''' </summary>
    Private Function NearestRowWithRCC(ByVal ShotTime As DateTime, ByVal Direction As Integer) As Integer
        ' Scans every data row and keeps the candidate nearest in time. A candidate needs a count
        ' above zero and a time strictly on the requested side of ShotTime. The shot's own row,
        ' and any row at exactly its time, are never chosen.
        Dim Found As Integer = -1
        Dim FoundTime As DateTime
        For i As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(i) Then
                Dim dr As DataRow = GridView1.GetDataRow(i)
                Dim RowTime As DateTime = CDate(dr("DATE - TIME"))
                ' For Direction -1 with ShotTime 10:00 and counted rows at 08:00 then 09:00: 08:00
                ' is taken first. Then 09:00 replaces it, because 08:00 compares below 09:00,
                ' giving -1. Rows with equal times keep the first one found.
                If dr("ROLLING CALLIPER COUNT") > 0 AndAlso Math.Sign(RowTime.CompareTo(ShotTime)) = Direction AndAlso
                   (Found < 0 OrElse Math.Sign(FoundTime.CompareTo(RowTime)) = Direction) Then
                    Found = i
                    FoundTime = RowTime
                End If
            End If
        Next
        Return Found
    End Function

#End Region

#Region "Batch jobs"

    Private Sub bbiDetectStarts_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDetectStarts.ItemClick
        ' The detection method travels as the radio group's value converted to a string. The two
        ' numeric options are converted to Double.
        Dim dlg As New dxfrmDetectStartOptions With {.Text = "Start Detection Options - All SELECTED Shots"}
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            DetectStarts(Me, ShotData, GridView1, lcCurrentFolderPath.Text, CStr(dlg.rgDetectionMethod.EditValue),
                         Convert.ToDouble(dlg.seditStartWindow.EditValue), Convert.ToDouble(dlg.seditFixedLocation.EditValue))
        End If
        dlg.Close()
        dlg.Dispose()
        GC.Collect()
    End Sub

    Private Sub bbiDetectKicks_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDetectKicks.ItemClick
        Dim dlg As New dxfrmDetectKickOptions With {.Text = "Kick Detection Options - All SELECTED Shots"}
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Only the two method values below run a job. Any other value closes the dialog with
            ' nothing done.
            Select Case dlg.rgDetectionMethod.EditValue.ToString
                Case "SKFILTER"
                    DetectFluidKicksSK(Me, ShotData, GridView1, lcCurrentFolderPath.Text,
                                       Convert.ToDouble(dlg.seditIgnoreAfterStartSK.EditValue), Convert.ToDouble(dlg.seditBoundaryAfterStartSK.EditValue),
                                       Convert.ToDouble(dlg.seditPercentOfMaxSK.EditValue), dlg.chkeditWorkBackwardsSK.Checked, CStr(dlg.rgZeroCrossingTypeSK.EditValue))
                Case "AUTOGAINED"
                    DetectFluidKicksAG(Me, ShotData, GridView1, lcCurrentFolderPath.Text,
                                       Convert.ToDouble(dlg.seditIgnoreAfterStartAG.EditValue), Convert.ToDouble(dlg.seditBoundaryAfterStartAG.EditValue),
                                       Convert.ToDouble(dlg.seditPercentofMaxAG.EditValue), dlg.chkditWorkBackwardsAG.Checked, CStr(dlg.rgZeroCrossingTypeAG.EditValue),
                                       Convert.ToInt16(dlg.seditMultipleAG.EditValue), Convert.ToDouble(dlg.seditSignificantPeakPercentAG.EditValue),
                                       Convert.ToDouble(dlg.seditLookAheadAG.EditValue))
            End Select
        End If
        dlg.Close()
        dlg.Dispose()
        GC.Collect()
    End Sub

    Private Sub bbiAVelCounts_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAVelCounts.ItemClick
        ' Yes means use manual pressures, No means use gauge pressures, and Cancel stops before
        ' any calculation.
        Dim dlgResult As DialogResult = XtraMessageBox.Show("Use the Manually Entered Pressure, where a shot has one, instead of its gauge pressure?", "Acoustic Velocity Count Calculations", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If dlgResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim AtmosphericPressure, TempGradient As Double
        ' AtmosphericPressure and TempGradient are declared without values here and are filled by
        ' AVCalcSettings from the wellhead temperature setting.
        AVCalcSettings(My.Settings.AVCalc_WellheadTemperature, AtmosphericPressure, TempGradient)
        With My.Settings
            ' The critical properties are either specified or left to MainCalcAVel to calculate.
            Dim Specified As Boolean = (.AVCalc_CriticalProperties = "Specify")
            ' The last argument is True only for a Yes answer to the pressure question.
            PerformAVelCalcs(Me, ShotData, GridView1, lcCurrentFolderPath.Text, AtmosphericPressure, TempGradient, .AVCalc_GasSpecificGravity,
                             If(Specified, .AVCalc_CriticalTemperature, 0), If(Specified, .AVCalc_CriticalPressure, 0), .AVCalc_AverageJointLength,
                             .AVCalc_WellheadTemperature, dlgResult = Windows.Forms.DialogResult.Yes)
        End With
    End Sub

    Private Sub bbiWellNameUWI_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWellNameUWI.ItemClick
        Const Caption As String = "Change Well Names and UWI"
        ' Asks for the U.W.I. first and the well name second. Either empty answer stops before any
        ' file changes.
        If SelectedShotCount(Caption) = 0 Then Exit Sub
        ' The header holds 32 characters for each; an empty answer cancels.
        Dim strUWI As String = Strings.Left(InputBox("New U.W.I. for every SELECTED shot:", Caption), 32)
        If strUWI = "" Then Exit Sub
        Dim strWellName As String = Strings.Left(InputBox("New Well Name for every SELECTED shot:", Caption), 32)
        If strWellName = "" Then Exit Sub
        ChangeWellNamesAndUWI(Me, ShotData, GridView1, lcCurrentFolderPath.Text, strUWI, strWellName)
    End Sub

    Private Sub bbiPressureSmoothing_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPressureSmoothing.ItemClick
        DoPressureSmoothing(Me, ShotData, GridView1, lcCurrentFolderPath.Text)
    End Sub

    ''' <summary>
    ''' Unlike most batch jobs, this one writes through the grid rows themselves, from inside
    ''' dxfrmBatchKicks.
    ''' </summary>
    Private Sub bbiBatchKicks_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBatchKicks.ItemClick
        If SelectedShotCount("Mark Fluid Kicks") = 0 Then Exit Sub
        ' The batch window writes these main-grid columns on Accept.
        Dim Columns() As String = {"START OF DATA", "FLUID KICK", "RETURN TIME (seconds)", "FIXED CALLIPER COUNT", "ROLLING CALLIPER COUNT", "ACOUSTIC VELOCITY COUNT"}
        SetColumnsReadOnly(Columns, False)
        Dim frm As New dxfrmBatchKicks(GridView1, lcCurrentFolderPath.Text)
        frm.ShowDialog(Me)
        ' Re-locks the columns however the window was closed, accepted or not.
        SetColumnsReadOnly(Columns, True)
        frm.Close()
        frm.Dispose()
        GC.Collect()
    End Sub

    Private Sub bbiEraseColumnContents_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEraseColumnContents.ItemClick
        ' Column names are gathered only on OK. A cancelled dialog leaves the list empty, so
        ' nothing is erased.
        If SelectedShotCount("Erase Column Contents") = 0 Then Exit Sub
        Dim dlg As New dxfrmEraseColumnContents
        Dim Columns As New List(Of String)
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Each box's caption is the name of its grid column.
            For Each ce As CheckEdit In {dlg.ceditStartOfData, dlg.ceditFluidKick, dlg.ceditTenCollarSpacingStart, dlg.ceditTenCollarSpacingEnd,
                                         dlg.ceditFixedCalliperCount, dlg.ceditRollingCalliperCount, dlg.ceditAcousticVelocityCount,
                                         dlg.ceditManuallyEnteredCount, dlg.ceditManuallyEnteredPressure, dlg.ceditNotes}
                If ce.Checked Then Columns.Add(ce.Properties.Caption)
            Next
        End If
        dlg.Close()
        dlg.Dispose()
        If Columns.Count > 0 Then EraseColumnContents(Columns)
    End Sub

    ''' <summary>
    ''' Empties the named grid columns in every SELECTED row and in its file (notes become "", the
    ''' rest 0). Emptying the start or the kick also empties the return time.
    ''' </summary>
    Friend Sub EraseColumnContents(ByVal Columns As List(Of String))
        ' The caller's list itself grows here. No check box in the erase dialog names the return
        ' time, so it is never added twice.
        If Columns.Contains("START OF DATA") Or Columns.Contains("FLUID KICK") Then Columns.Add("RETURN TIME (seconds)")
        For i As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(i) Then
                Dim dr As DataRow = GridView1.GetDataRow(i)
                Dim Shot As New ShotFileInfo_type
                ' An unreadable file is reported by ReadShotFile, and its row is left untouched.
                If dr("SELECTED") = True AndAlso ReadShotFile(lcCurrentFolderPath.Text & dr("FILE NAME"), Shot) Then
                    For Each col As String In Columns
                        With Shot.AnalysisInfo
                            ' Each name maps to the file field behind the grid column with that
                            ' name. A name with no case here still empties the grid cell but
                            ' leaves the file unchanged.
                            Select Case col
                                Case "START OF DATA" : .DataStart = 0
                                Case "FLUID KICK" : .FluidKick = 0
                                Case "RETURN TIME (seconds)" : .ReturnTime = 0.0
                                Case "TEN COLLAR SPACING START" : .StartTenCollarSpacing = 0
                                Case "TEN COLLAR SPACING END" : .EndTenCollarSpacing = 0
                                Case "FIXED CALLIPER COUNT" : .FixedCalliperCount = 0.0
                                Case "ROLLING CALLIPER COUNT" : .RollingCalliperCount = 0.0
                                Case "ACOUSTIC VELOCITY COUNT" : .AcousticVelocityCount = 0.0
                                Case "MANUALLY ENTERED COUNT" : .ManuallyEnteredCount = 0.0
                                Case "MANUALLY ENTERED PRESSURE" : .ManuallyEnteredPressure = 0.0
                                Case "NOTES" : Shot.ShotHeader.DataHeader.Notes = ""
                            End Select
                        End With
                        ShotData.Columns(col).ReadOnly = False
                        ' CObj makes both branches Object, so the cell receives a String "" or an
                        ' Integer 0. The DataTable converts the 0 to the column's own type.
                        dr(col) = If(col = "NOTES", CObj(""), CObj(0))
                        ShotData.Columns(col).ReadOnly = True
                    Next
                    ' Each file is written once, after all its chosen columns are emptied.
                    WriteShotFile(Shot)
                End If
            End If
        Next
    End Sub

#End Region

#Region "Graphs"

    Private Sub bbiGraphPressure_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGraphPressure.ItemClick
        ' Each graph command passes its series column names in order, plus the routine that draws
        ' them.
        ShowGraph("Surface Pressure vs. Time", {"PRESSURE (kPag)", "MANUALLY ENTERED PRESSURE"}, AddressOf DrawPressureGraph)
    End Sub

    Private Sub bbiGraphReturnTimes_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGraphReturnTimes.ItemClick
        ShowGraph("Return Time vs. Time", {"RETURN TIME (seconds)"}, AddressOf DrawReturnTimesGraph)
    End Sub

    Private Sub bbiGraphFluidDepths_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGraphFluidDepths.ItemClick
        ShowGraph("Fluid Depth vs. Time", {"FIXED CALLIPER COUNT", "ROLLING CALLIPER COUNT", "ACOUSTIC VELOCITY COUNT", "MANUALLY ENTERED COUNT"}, AddressOf DrawFluidDepthsGraph)
    End Sub

    Private Sub bbiGraphPressuresAndReturnTimes_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGraphPressuresAndReturnTimes.ItemClick
        ShowGraph("Surface Pressure and Return Time vs. Time", {"PRESSURE (kPag)", "MANUALLY ENTERED PRESSURE", "RETURN TIME (seconds)"}, AddressOf DrawPressuresAndReturnTimesGraph)
    End Sub

    Private Sub bbiGraphPressuresAndFluidDepths_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGraphPressuresAndFluidDepths.ItemClick
        Dim dlg As New dxfrmWhichCountAndPressure
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The pressure choices are column names; the count choices are column names in mixed case.
            ShowGraph("Surface Pressure and Fluid Depth vs. Time", {CStr(dlg.rgPressureType.EditValue), CStr(dlg.rgJointCountType.EditValue).ToUpper}, AddressOf DrawPressuresAndFluidDepthsGraph)
        End If
        dlg.Close()
        dlg.Dispose()
    End Sub

    Private Sub bbiGraphReturnTimesAndFluidDepths_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGraphReturnTimesAndFluidDepths.ItemClick
        Dim dlg As New dxfrmWhichJointCount
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' As with the pressure graph, the joint count choice is upper-cased to match the
            ' grid's column names.
            ShowGraph("Return Time and Fluid Depth vs. Time", {"RETURN TIME (seconds)", CStr(dlg.rgJointCountType.EditValue).ToUpper}, AddressOf DrawReturnTimesAndFluidDepthsGraph)
        End If
        dlg.Close()
        dlg.Dispose()
    End Sub

    Private Sub bbiGraphTemperaturesAndPressures_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGraphTemperaturesAndPressures.ItemClick
        ShowGraph("Temperature and Surface Pressure vs. Time", {"TEMPERATURE (Celsius)", "PRESSURE (kPag)", "MANUALLY ENTERED PRESSURE"}, AddressOf DrawTemperaturesAndPressuresGraph)
    End Sub

    ''' <summary>
    ''' Opens the graph of the SELECTED rows, drawn by Draw. Its series are the given grid columns, in
    ''' order; their names are the labels of the graph's series check boxes.
    ''' </summary>
    Private Sub ShowGraph(ByVal strTitle As String, ByVal SeriesColumns() As String,
                          ByVal Draw As Action(Of DravoTec.WinForms.Chart, DevExpress.XtraGrid.Views.Grid.GridView, Integer, DateTime, String, String, String, PictureBox, DevExpress.Utils.ImageCollection, dxfrmGraph))
        ' Counts the ticked data rows and finds the earliest shot time among them. FirstShot
        ' starts at Now but is replaced by the first ticked row. For example, ticked rows at 09:00
        ' and then 07:00 give 07:00.
        Dim TotalShots As Integer = 0
        Dim FirstShot As DateTime = Now
        For i As Integer = 0 To GridView1.DataRowCount - 1
            If GridView1.IsDataRow(i) Then
                Dim dr As DataRow = GridView1.GetDataRow(i)
                If dr("SELECTED") = True Then
                    TotalShots += 1
                    If TotalShots = 1 OrElse dr("DATE - TIME") < FirstShot Then FirstShot = dr("DATE - TIME")
                End If
            End If
        Next
        If TotalShots = 0 Then
            XtraMessageBox.Show("There are no Shots that are SELECTED!", strTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The graph window gets the grid and table themselves, not a copy of the ticked rows.
        Dim frm As New dxfrmGraph(Me, GridView1, ShotData, FirstShot, TotalShots, CShort(SeriesColumns.Length), SeriesColumns, strTitle)
        ' The chart is drawn before the window is shown, so it opens already filled.
        Draw(frm.cfxGraph, GridView1, TotalShots, FirstShot, strTitle, "", "", frm.picGraph, frm.imagesGraphs, frm)
        frm.ShowDialog(Me)
        frm.Close()
        frm.Dispose()
        GC.Collect()
    End Sub

#End Region

#Region "Options and device"

    ''' <summary>
    ''' Pre-fills the save options from the settings. The save folder falls back to the folder now
    ''' listed when its setting is empty. The dialog's result is not read here.
    ''' </summary>
    Private Sub bbiSaveOptionsNRT_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSaveOptionsNRT.ItemClick
        Dim dlg As New dxfrmSaveOptionsNRT
        With dlg
            .strCurrentFolderPath = lcCurrentFolderPath.Text
            .lcSaveFolderPath.Text = If(My.Settings.SaveLocationNRT = "", lcCurrentFolderPath.Text, My.Settings.SaveLocationNRT)
            .lcZIPFolderPath.Text = My.Settings.SaveLocationNRTZipFile
            .seditTotalSaveAttempts.Value = My.Settings.MaximumSaveAttemptsNRT
            .ceditZIPFiles.Checked = My.Settings.ZipNRTFiles
            .ceditDeleteNRTFiles.Checked = My.Settings.DeleteNRTFilesAfterZipping
            .ShowDialog(Me)
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Opens the communications window modally and disposes it once it closes.
    ''' </summary>
    Private Sub bbiCommunications_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCommunications.ItemClick
        Dim frm As New dxfrmCommunications
        frm.ShowDialog(Me)
        frm.Close()
        frm.Dispose()
    End Sub

#End Region

End Class
