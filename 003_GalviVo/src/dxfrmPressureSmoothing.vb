Imports DevExpress.XtraGrid.Views.Grid
Imports DravoTec.WinForms

''' <summary>
''' Pressure smoothing of the selected shots: the pressures of the chosen group are plotted against
''' the hours since the first shot (series 0) with the smoothed curve over them (series 1), and
''' CopyValuesBack gives every shot its smoothed value. The curve is the local least-squares fit of
''' SmoothValues with the PressureSmoothing_* settings (and CurveFit_SmoothValues to smooth at all);
''' OK keeps the values used as those settings.
''' </summary>
Public Class dxfrmPressureSmoothing
    Private FirstShot As DateTime
    Private Values() As structPressureSmoothing
    Private Hours() As Double

    Public Sub New(ByVal f As dxfrmStartup, ByVal GridView1 As GridView, ByVal data As DataTable, ByVal firstShot As DateTime, ByVal count As UShort,
                   ByVal UWI As String, ByVal wellName As String, ByVal group As String)
        InitializeComponent()

        Me.FirstShot = firstShot
        SetTitles(cfxSmoothing, {String.Format("{0} ({1}) - {2}, {3:###,##0} shot(s)", wellName, UWI, group, count)})
        cfxSmoothing.AxisX.Title.Text = String.Format("Hours since {0:yyyy-MMM-dd HH:mm:ss}", firstShot)

        With My.Settings
            seditFitOrder.EditValue = CDec(.PressureSmoothing_FitOrder)
            seditSigmaAtWindowEnd.EditValue = CDec(.PressureSmoothing_SigmaAtWindowEnd)
            seditMinPointsToUseCount.EditValue = CDec(Val(.PressureSmoothing_MinPointsToUseCount))
            seditMinPointsToUseFraction.EditValue = CDec(.PressureSmoothing_MinPointsToUseFraction)
            seditMinWindowSizeRange.EditValue = CDec(.PressureSmoothing_MinWindowSizeRange)
            seditMinWindowSizeFraction.EditValue = CDec(.PressureSmoothing_MinWindowSizeFraction)
            ceditForceEqualSides.Checked = .PressureSmoothing_ForceEqualNumSourcePtsOnEachSide
            ceditSmoothValues.Checked = .CurveFit_SmoothValues
        End With
    End Sub

    ''' <summary>
    ''' A shot without a pressure of its group is smoothed too, but does not shape the curve.
    ''' </summary>
    Friend Sub InitValues(ByVal Shots() As structPressureSmoothing)
        Values = CType(Shots.Clone(), structPressureSmoothing())
        ReDim Hours(Values.Length - 1)
        For i As Integer = 0 To Values.Length - 1
            Hours(i) = (Values(i).ShotDateTime - FirstShot).TotalHours
            Values(i).WayPoint = Values(i).WayPoint AndAlso Values(i).CurrentValue > 0
        Next
    End Sub

    Private Function Smooth() As Double()
        Dim Y(Values.Length - 1) As Double
        Dim Use(Values.Length - 1) As Boolean
        For i As Integer = 0 To Values.Length - 1
            Y(i) = Values(i).CurrentValue
            Use(i) = Values(i).WayPoint
        Next
        If Not ceditSmoothValues.Checked Then Return Y
        Return SmoothValues(Hours, Y, Use, Convert.ToInt32(seditFitOrder.EditValue), Convert.ToDouble(seditSigmaAtWindowEnd.EditValue),
                            Convert.ToDouble(seditMinWindowSizeRange.EditValue), Convert.ToDouble(seditMinWindowSizeFraction.EditValue),
                            Convert.ToInt32(seditMinPointsToUseCount.EditValue), Convert.ToDouble(seditMinPointsToUseFraction.EditValue), ceditForceEqualSides.Checked)
    End Function

    Friend Sub UpdatePlot()
        Dim Smoothed() As Double = Smooth()
        With cfxSmoothing
            .Data.Series = 2
            .Data.Points = Values.Length
            For i As Integer = 0 To Values.Length - 1
                ' A shot without a pressure keeps its Y unset, so it is not drawn.
                .Data.X(0, i) = Hours(i)
                If Values(i).WayPoint Then .Data.Y(0, i) = Values(i).CurrentValue
                .Data.X(1, i) = Hours(i)
                .Data.Y(1, i) = Smoothed(i)
            Next
        End With
    End Sub

    ''' <summary>
    ''' The values are smoothed again with the options as they are now, rounded to 2 places.
    ''' </summary>
    Friend Sub CopyValuesBack(ByVal Shots() As structPressureSmoothing)
        Dim Smoothed() As Double = Smooth()
        For i As Integer = 0 To Shots.Length - 1
            Shots(i).SmoothedValue = Math.Round(Smoothed(i), 2)
        Next
    End Sub

    ''' <summary>
    ''' Local least-squares smoothing. The value at each X is the polynomial of degree FitOrder
    ''' fitted by weighted least squares to the used points in a window around that X; a point's
    ''' weight falls as a normal curve of its distance, to SigmaAtWindowEnd standard deviations at
    ''' the window's edge (0 weighs all alike). The window is the narrowest that holds the nearest
    ''' Max(MinPointsCount, FitOrder + 1, MinPointsFraction of the used points) used points - with
    ''' EqualSides, also half that many on each side - but no narrower than MinWindowRange nor than
    ''' MinWindowFraction of the used points' X range. Where the window holds too few distinct X
    ''' for the degree, the degree drops. Without used points the values come back unchanged.
    ''' </summary>
    Friend Shared Function SmoothValues(ByVal X() As Double, ByVal Y() As Double, ByVal Use() As Boolean, ByVal FitOrder As Integer,
                                        ByVal SigmaAtWindowEnd As Double, ByVal MinWindowRange As Double, ByVal MinWindowFraction As Double,
                                        ByVal MinPointsCount As Integer, ByVal MinPointsFraction As Double, ByVal EqualSides As Boolean) As Double()
        Dim UX As New List(Of Double)
        Dim UY As New List(Of Double)
        For i As Integer = 0 To X.Length - 1
            If Use(i) Then
                UX.Add(X(i))
                UY.Add(Y(i))
            End If
        Next
        Dim Result() As Double = CType(Y.Clone(), Double())
        If UX.Count = 0 Then Return Result

        Dim Need As Integer = Math.Min(UX.Count, Math.Max(Math.Max(MinPointsCount, FitOrder + 1), CInt(Math.Ceiling(MinPointsFraction * UX.Count))))
        Dim MinHalf As Double = Math.Max(MinWindowRange, MinWindowFraction * (UX.Max - UX.Min)) / 2
        For i As Integer = 0 To X.Length - 1
            Dim x0 As Double = X(i)
            Dim Half As Double = Math.Max(MinHalf, Nearest(UX, x0, Need))
            If EqualSides Then
                Half = Math.Max(Half, Math.Max(Nearest(UX.Where(Function(v) v <= x0), x0, (Need + 1) \ 2),
                                               Nearest(UX.Where(Function(v) v >= x0), x0, (Need + 1) \ 2)))
            End If
            Result(i) = LocalFit(UX, UY, x0, Half, SigmaAtWindowEnd, FitOrder)
        Next
        Return Result
    End Function

    ' The distance from x0 to the Count-th nearest of Xs, or to the farthest when there are fewer.
    Private Shared Function Nearest(ByVal Xs As IEnumerable(Of Double), ByVal x0 As Double, ByVal Count As Integer) As Double
        Dim D As List(Of Double) = Xs.Select(Function(v) Math.Abs(v - x0)).OrderBy(Function(v) v).Take(Count).ToList()
        Return If(D.Count = 0, 0.0, D.Last)
    End Function

    ' The fit at x0: the constant term of a polynomial in t = (x - x0) / Half, from the normal
    ' equations solved by Gauss-Jordan elimination. The window always holds a point, so degree 0
    ' is always solvable.
    Private Shared Function LocalFit(ByVal UX As List(Of Double), ByVal UY As List(Of Double), ByVal x0 As Double, ByVal Half As Double,
                                     ByVal SigmaAtWindowEnd As Double, ByVal FitOrder As Integer) As Double
        For Degree As Integer = Math.Max(0, FitOrder) To 0 Step -1
            Dim n As Integer = Degree + 1
            Dim A(n - 1, n) As Double
            For k As Integer = 0 To UX.Count - 1
                Dim d As Double = UX(k) - x0
                If Math.Abs(d) > Half * 1.000000001 Then Continue For
                Dim t As Double = If(Half > 0, d / Half, 0.0)
                Dim w As Double = Math.Exp(-0.5 * (t * SigmaAtWindowEnd) ^ 2)
                For r As Integer = 0 To Degree
                    For c As Integer = 0 To Degree
                        A(r, c) += w * t ^ (r + c)
                    Next
                    A(r, n) += w * t ^ r * UY(k)
                Next
            Next

            Dim Tiny As Double = 0.000000001 * A(0, 0)
            Dim Solvable As Boolean = True
            For c As Integer = 0 To n - 1
                Dim p As Integer = c
                For r As Integer = c + 1 To n - 1
                    If Math.Abs(A(r, c)) > Math.Abs(A(p, c)) Then p = r
                Next
                If Math.Abs(A(p, c)) <= Tiny Then
                    Solvable = False
                    Exit For
                End If
                For k As Integer = 0 To n
                    Dim Swap As Double = A(c, k)
                    A(c, k) = A(p, k)
                    A(p, k) = Swap
                Next
                For r As Integer = 0 To n - 1
                    If r <> c Then
                        Dim Factor As Double = A(r, c) / A(c, c)
                        For k As Integer = c To n
                            A(r, k) -= Factor * A(c, k)
                        Next
                    End If
                Next
            Next
            If Solvable Then Return A(0, n) / A(0, 0)
        Next
        Return 0.0
    End Function

    Private Sub sbtnUpdatePlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnUpdatePlot.Click
        UpdatePlot()
    End Sub

    Private Sub sbtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnOK.Click
        With My.Settings
            .PressureSmoothing_FitOrder = Convert.ToInt32(seditFitOrder.EditValue)
            .PressureSmoothing_SigmaAtWindowEnd = Convert.ToDouble(seditSigmaAtWindowEnd.EditValue)
            .PressureSmoothing_MinPointsToUseCount = Convert.ToInt32(seditMinPointsToUseCount.EditValue).ToString
            .PressureSmoothing_MinPointsToUseFraction = Convert.ToDouble(seditMinPointsToUseFraction.EditValue)
            .PressureSmoothing_MinWindowSizeRange = Convert.ToDouble(seditMinWindowSizeRange.EditValue)
            .PressureSmoothing_MinWindowSizeFraction = Convert.ToDouble(seditMinWindowSizeFraction.EditValue)
            .PressureSmoothing_ForceEqualNumSourcePtsOnEachSide = ceditForceEqualSides.Checked
            .CurveFit_SmoothValues = ceditSmoothValues.Checked
            .Save()
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub sbtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

End Class
