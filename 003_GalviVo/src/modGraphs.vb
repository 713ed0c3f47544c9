Option Explicit On

Imports DravoTec.WinForms
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' The graphs of dxfrmGraph and its copy/edit commands. The grid columns a graph plots are the
''' labels its opener gave the graph's series check boxes (series n = check box n + 1), so the count
''' and pressure chosen for it are the ones drawn. Each drawer shows picture n of the image
''' collection, n being its place in the order below (0 = pressure ... 6 = temperature and pressure).
''' </summary>
Module modGraphs

    Private Const P As String = "PRESSURE (kPag)", MEP As String = "MANUALLY ENTERED PRESSURE", MEC As String = "MANUALLY ENTERED COUNT"

    Friend Sub DrawPressureGraph(ByVal cfx As Chart, ByVal gv As GridView, ByVal TotalShots As Integer, ByVal Start As DateTime, ByVal Title As String, ByVal SubTitle As String, ByVal SubSubTitle As String, ByVal pic As PictureBox, ByVal images As DevExpress.Utils.ImageCollection, ByVal owner As dxfrmGraph)
        DrawGraph(cfx, gv, Start, {Title, SubTitle, SubSubTitle}, pic, images, owner, 0, "kPag")
    End Sub

    Friend Sub DrawReturnTimesGraph(ByVal cfx As Chart, ByVal gv As GridView, ByVal TotalShots As Integer, ByVal Start As DateTime, ByVal Title As String, ByVal SubTitle As String, ByVal SubSubTitle As String, ByVal pic As PictureBox, ByVal images As DevExpress.Utils.ImageCollection, ByVal owner As dxfrmGraph)
        DrawGraph(cfx, gv, Start, {Title, SubTitle, SubSubTitle}, pic, images, owner, 1, "Seconds")
    End Sub

    Friend Sub DrawFluidDepthsGraph(ByVal cfx As Chart, ByVal gv As GridView, ByVal TotalShots As Integer, ByVal Start As DateTime, ByVal Title As String, ByVal SubTitle As String, ByVal SubSubTitle As String, ByVal pic As PictureBox, ByVal images As DevExpress.Utils.ImageCollection, ByVal owner As dxfrmGraph)
        DrawGraph(cfx, gv, Start, {Title, SubTitle, SubSubTitle}, pic, images, owner, 2, "Joints")
    End Sub

    Friend Sub DrawPressuresAndReturnTimesGraph(ByVal cfx As Chart, ByVal gv As GridView, ByVal TotalShots As Integer, ByVal Start As DateTime, ByVal Title As String, ByVal SubTitle As String, ByVal SubSubTitle As String, ByVal pic As PictureBox, ByVal images As DevExpress.Utils.ImageCollection, ByVal owner As dxfrmGraph)
        DrawGraph(cfx, gv, Start, {Title, SubTitle, SubSubTitle}, pic, images, owner, 3, "kPag / Seconds")
    End Sub

    Friend Sub DrawPressuresAndFluidDepthsGraph(ByVal cfx As Chart, ByVal gv As GridView, ByVal TotalShots As Integer, ByVal Start As DateTime, ByVal Title As String, ByVal SubTitle As String, ByVal SubSubTitle As String, ByVal pic As PictureBox, ByVal images As DevExpress.Utils.ImageCollection, ByVal owner As dxfrmGraph)
        DrawGraph(cfx, gv, Start, {Title, SubTitle, SubSubTitle}, pic, images, owner, 4, "kPag / Joints")
    End Sub

    Friend Sub DrawReturnTimesAndFluidDepthsGraph(ByVal cfx As Chart, ByVal gv As GridView, ByVal TotalShots As Integer, ByVal Start As DateTime, ByVal Title As String, ByVal SubTitle As String, ByVal SubSubTitle As String, ByVal pic As PictureBox, ByVal images As DevExpress.Utils.ImageCollection, ByVal owner As dxfrmGraph)
        DrawGraph(cfx, gv, Start, {Title, SubTitle, SubSubTitle}, pic, images, owner, 5, "Seconds / Joints")
    End Sub

    Friend Sub DrawTemperaturesAndPressuresGraph(ByVal cfx As Chart, ByVal gv As GridView, ByVal TotalShots As Integer, ByVal Start As DateTime, ByVal Title As String, ByVal SubTitle As String, ByVal SubSubTitle As String, ByVal pic As PictureBox, ByVal images As DevExpress.Utils.ImageCollection, ByVal owner As dxfrmGraph)
        DrawGraph(cfx, gv, Start, {Title, SubTitle, SubSubTitle}, pic, images, owner, 6, "° Celsius / kPag")
    End Sub

    ''' <summary>
    ''' One point per SELECTED row and column: X is hours since Start, Y the cell value, Tag the row
    ''' handle. The columns are the leading check box labels that name grid columns. The Y range
    ''' covers the visible series only (the series check boxes redraw the chart).
    ''' </summary>
    Private Sub DrawGraph(ByVal cfx As Chart, ByVal gv As GridView, ByVal Start As DateTime, ByVal Titles() As String, ByVal pic As PictureBox,
                          ByVal images As DevExpress.Utils.ImageCollection, ByVal owner As dxfrmGraph, ByVal ImageIndex As Integer, ByVal YTitle As String)
        Dim Rows As New List(Of Integer)
        For i As Integer = 0 To gv.DataRowCount - 1
            If gv.IsDataRow(i) AndAlso gv.GetDataRow(i).Item("SELECTED") = True Then Rows.Add(i)
        Next i
        Dim Columns() As String = {owner.ceditViewSeries1.Text, owner.ceditViewSeries2.Text, owner.ceditViewSeries3.Text, owner.ceditViewSeries4.Text,
                                   owner.ceditViewSeries5.Text, owner.ceditViewSeries6.Text}.
            TakeWhile(Function(c) Rows.Count > 0 AndAlso gv.GetDataRow(Rows(0)).Table.Columns.Contains(c)).ToArray()
        Dim Lowest As Double = Double.MaxValue, Highest As Double = Double.MinValue, LastHour As Double = 0
        With cfx
            .Data.Series = Columns.Length
            .Data.Points = Rows.Count
            For n As Integer = 0 To Rows.Count - 1
                Dim dr As DataRow = gv.GetDataRow(Rows(n))
                Dim Hours As Double = DateDiff(DateInterval.Second, Start, dr.Item("DATE - TIME")) / 3600
                LastHour = Math.Max(LastHour, Hours)
                For s As Integer = 0 To Columns.Length - 1
                    Dim Value As Double = dr.Item(Columns(s))
                    .Data.X(s, n) = Hours
                    .Data.Y(s, n) = Value
                    .Points(s, n).Tag = Rows(n)
                    If .Series(s).Visible Then Lowest = Math.Min(Lowest, Value) : Highest = Math.Max(Highest, Value)
                Next s
            Next n
            .AxisX.Title.Text = String.Format("Hours Since {0}", Start)
            .AxisX.Min = 0
            .AxisX.Max = If(LastHour > 0, LastHour, 1)
            If Highest >= Lowest Then
                Dim Margin As Double = If(Highest > Lowest, (Highest - Lowest) / 20, 0.5)
                .AxisY.Min = Lowest - Margin
                .AxisY.Max = Highest + Margin
            End If
            .AxisY.Title.Text = YTitle
        End With
        SetTitles(cfx, Titles)
        If ImageIndex < images.Images.Count Then pic.Image = images.Images(ImageIndex)
    End Sub

    ''' <summary>
    ''' Replaces the chart's titles with the given non-empty texts, bold and docked at the top.
    ''' </summary>
    Friend Sub SetTitles(ByVal cfx As Chart, ByVal Titles() As String)
        cfx.Titles.Clear()
        For Each strTitle As String In Titles
            If strTitle <> "" Then
                Dim td As New TitleDockable
                td.Text = strTitle
                cfx.Titles.Add(td)
                td.Font = New Font(td.Font, FontStyle.Bold)
                td.Dock = DockArea.Top
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the focused row's manually entered pressure to its gauge pressure, or to 0 with
    ''' boolClear, in the grid and in the shot file.
    ''' </summary>
    Friend Sub CopyToManualPressure_SingleRow(ByVal gv As GridView, ByVal strFolder As String, ByVal f As dxfrmStartup, ByVal data As DataTable, ByVal boolClear As Boolean)
        Dim h As Integer = gv.FocusedRowHandle
        If Not gv.IsDataRow(h) Then Exit Sub
        data.Columns(MEP).ReadOnly = False
        CopyColumnValues_SingleRow(gv, strFolder & gv.GetDataRow(h).Item("FILE NAME"), h, P, MEP, boolClear, 0)
        data.Columns(MEP).ReadOnly = True
    End Sub

    ''' <summary>
    ''' Writes the row's FromColumn value, or Value when UseValue, into the shot file's analysis info
    ''' (ToColumn "MANUALLY ENTERED PRESSURE" sets the manual pressure, any other the manual count)
    ''' and then into ToColumn of the row, which the caller has unlocked. A file that fails
    ''' validation shows its message and nothing changes.
    ''' </summary>
    Friend Sub CopyColumnValues_SingleRow(ByVal gv As GridView, ByVal strFilePath As String, ByVal RowHandle As Integer, ByVal FromColumn As String,
                                          ByVal ToColumn As String, ByVal UseValue As Boolean, ByVal Value As Double)
        If Not gv.IsDataRow(RowHandle) Then Exit Sub
        Dim Row As DataRow = gv.GetDataRow(RowHandle)
        If Not UseValue Then Value = Row.Item(FromColumn)

        Dim Shot As New ShotFileInfo_type
        If Not dxfrmStartup.ReadShotFile(strFilePath, Shot) Then Exit Sub
        If ToColumn = MEP Then Shot.AnalysisInfo.ManuallyEnteredPressure = Value Else Shot.AnalysisInfo.ManuallyEnteredCount = Value
        If dxfrmStartup.WriteShotFile(Shot) Then Row.Item(ToColumn) = Value
    End Sub

    ''' <summary>
    ''' Lets the user edit the focused shot's manually entered pressure and count in a small grid;
    ''' OK writes both to the file and the grid row.
    ''' </summary>
    Friend Sub EditShotFileManualReadings(ByVal gv As GridView, ByVal strFolder As String, ByVal owner As Form, ByVal data As DataTable)
        Dim h As Integer = gv.FocusedRowHandle
        If Not gv.IsDataRow(h) Then Exit Sub
        Dim Row As DataRow = gv.GetDataRow(h)
        Dim Readings() As String = {MEP, MEC}

        Dim Grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .RowHeadersVisible = False,
                                           .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        Grid.Columns.Add("READING", "Reading")
        Grid.Columns.Add("VALUE", "Value")
        Grid.Columns(0).ReadOnly = True
        Grid.Columns(1).ValueType = GetType(Double)
        For Each Reading As String In Readings
            Grid.Rows.Add(Reading, Row.Item(Reading))
        Next
        Dim OK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
        Dim Cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}
        Dim dlg As New Form With {.Text = "Manual Readings - " & Row.Item("FILE NAME"), .ClientSize = New Size(420, 140), .StartPosition = FormStartPosition.CenterParent,
                                  .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False,
                                  .AcceptButton = OK, .CancelButton = Cancel}
        dlg.Controls.AddRange(New Control() {Grid, OK, Cancel})

        If dlg.ShowDialog(owner) = DialogResult.OK Then
            Grid.EndEdit()
            For i As Integer = 0 To Readings.Length - 1
                data.Columns(Readings(i)).ReadOnly = False
                CopyColumnValues_SingleRow(gv, strFolder & Row.Item("FILE NAME"), h, "", Readings(i), True, CDbl(Grid.Rows(i).Cells(1).Value))
                data.Columns(Readings(i)).ReadOnly = True
            Next i
        End If
        dlg.Dispose()
    End Sub

End Module
