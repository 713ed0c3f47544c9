Public Class SmoothingTests

    ''' <summary>
    ''' Pressures on the line 100 + 2 h, taken every 6 h, except an outlier and a missing (0) value
    ''' that are not way points. A local first-order fit reproduces the line everywhere, the two
    ''' left-out shots included; had they shaped the curve, it would bend toward them.
    ''' </summary>
    <Fact>
    Public Sub SmoothingFollowsTheWayPointsAndFillsTheOthers()
        Dim X(9), Y(9) As Double
        Dim Use(9) As Boolean
        For i As Integer = 0 To 9
            X(i) = 6 * i
            Y(i) = 100 + 2 * X(i)
            Use(i) = True
        Next i
        Y(4) = 500 : Use(4) = False
        Y(7) = 0 : Use(7) = False
        Dim Smoothed() As Double = dxfrmPressureSmoothing.SmoothValues(X, Y, Use, 1, 1.7, 0, 0, 0, 0.15, False)
        For i As Integer = 0 To 9
            Assert.Equal(100 + 2 * X(i), Smoothed(i), 6)
        Next i
    End Sub

End Class
