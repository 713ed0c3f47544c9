Option Explicit On

' Global. keeps this namespace outside the root namespace GalviVo, so that
' "Imports Srs1Regression.modPeakFind" (and the project-level import of the same name) finds it.
Namespace Global.Srs1Regression

    Module modPeakFind

        ''' <summary>
        ''' Returns the first local maximum after FromIndex: the first index i up to MaxIndex with
        ''' Peaks(i) &gt; 0, Peaks(i) &gt;= Peaks(i - 1) and Peaks(i) &gt; Peaks(i + 1), so a flat top
        ''' counts once, at its last sample. Returns FromIndex when there is none. MakePeaksOnlyData
        ''' passes the positive half of the collar-filtered trace, so the result is the next collar
        ''' echo; it reads Peaks(MaxIndex + 1), which that caller keeps inside the array.
        ''' </summary>
        Friend Function FindNextPeak(ByVal Peaks() As Double, ByVal FromIndex As Integer, ByVal MaxIndex As Integer) As Integer
            For i As Integer = FromIndex + 1 To MaxIndex
                If Peaks(i) > 0 AndAlso Peaks(i) >= Peaks(i - 1) AndAlso Peaks(i) > Peaks(i + 1) Then Return i
            Next i
            Return FromIndex
        End Function

    End Module

End Namespace
