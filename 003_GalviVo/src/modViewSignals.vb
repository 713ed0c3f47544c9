' Turns one shot's integer samples into five display traces and plots them, and runs the flow that
' opens a shot file chosen in a grid and writes confirmed analysis values back to it.
' GetAcousticSignal drives the chain: the raw samples are rescaled, copied and auto-gained; the
' auto-gained copy is band-pass filtered and then gain-normalized into the collar trace; peaks are
' picked from that trace; and the start-kick filter also runs on the auto-gained copy. Every trace
' lives in an array sized from cstMaximumSignalPoints, and each stage ends in ReScaleValues, so
' all traces share the ±32767 range that the strip chart's Y axis is fixed to.
Option Explicit On

Imports DravoTec.WinForms
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Module modViewSignals

    ''' <summary>
    ''' Holds one shot's traces together with the analysis values read from and saved to the shot
    ''' file. GetAcousticSignal allocates the five arrays at cstMaximumSignalPoints + 1 entries
    ''' each, but only the first TotalDataPoints are filled from samples. The filters work over a
    ''' fixed span, so entries past TotalDataPoints can still carry filter output.
    ''' </summary>
    Public Structure structAcousticSignal
        ''' <summary>
        ''' Count of samples actually loaded, taken from the input length. The rolling average,
        ''' auto-gain, peak picking and both plot routines use it as their loop bound.
        ''' </summary>
        Public TotalDataPoints As Integer
        ''' <summary>
        ''' Raw samples rescaled so that the largest magnitude is exactly 32767. The loudest-noise
        ''' start search and chart series 0 read this array.
        ''' </summary>
        Public DataPoints() As Double
        ''' <summary>
        ''' Auto-gained copy of DataPoints with its local 200-sample mean removed. It is the input
        ''' to both the band-pass filter and the start-kick filter.
        ''' </summary>
        Public AutoAveragedData() As Double
        ''' <summary>
        ''' Output of SKFilter run over the auto-gained trace. It is passed to the SKFILTER kick
        ''' detection and plotted as series 1.
        ''' </summary>
        Public StartKickFilteredData() As Double
        ''' <summary>
        ''' Band-pass output that RollingAverage then normalizes in place. The peaks-only trace is
        ''' built from it.
        ''' </summary>
        Public CollarFilteredData() As Double
        ''' <summary>
        ''' All zeros except for 32767 spikes at the peaks found in the collar-filtered trace.
        ''' Sample 0 and the samples after the last peak keep their rectified values.
        ''' </summary>
        Public PeaksOnlyData() As Double

        ''' <summary>
        ''' Sample index of the start of data. When it is zero together with FluidKick and both
        ''' collar spacing fields, GetAcousticSignal treats the markers as unset and detects start
        ''' and kick afresh.
        ''' </summary>
        Public DataStart As Int32
        ''' <summary>
        ''' Sample index set by the configured kick detection. It is left as loaded whenever any of
        ''' the four marker fields is non-zero.
        ''' </summary>
        Public FluidKick As Int32
        ''' <summary>
        ''' Written back to the file rounded to four decimals when the viewer closes with OK.
        ''' </summary>
        Public ReturnTime As Double
        ''' <summary>
        ''' This field and EndTenCollarSpacing are part of the four-way all-zero test that decides
        ''' whether start and kick are detected again.
        ''' </summary>
        Public StartTenCollarSpacing As Int32
        Public EndTenCollarSpacing As Int32

        ''' <summary>
        ''' When the viewer returns OK, the fixed, acoustic-velocity and rolling counts are copied
        ''' back to the file rounded to three decimals.
        ''' </summary>
        Public FixedCalliperCount As Double
        Public AcousticVelocityCount As Double
        Public RollingCalliperCount As Double
        Public ManuallyEnteredCount As Double

        ''' <summary>
        ''' Loaded from the file's analysis info. Pressure and Temperature come from the parsed shot
        ''' record.
        ''' </summary>
        Public ManuallyEnteredPressure As Double
        Public Pressure As Double
        Public Temperature As Double

    End Structure

    ''' <summary>
    ''' Within this module it only feeds the array size in cstMaximumSignalPoints. Time conversion
    ''' uses the ShotSampleRate passed to each routine instead.
    ''' </summary>
    Friend cstSamplesPerSecond As Single = 488.281
    Friend cstMinSamplesPerSecond As Single = 1
    Friend cstMaxSamplesPerSecond As Single = 2500

    Friend cstFixedShotLength As Short = 30
    ''' <summary>
    ''' Ring size for RollingAverage: 99 samples, made of a centre plus 49 on each side (99 \ 2 =
    ''' 49). The ring array is declared 0 To 99, but the modulo keeps its index between 0 and 98.
    ''' </summary>
    Friend cstAveragePoints = 99
    ''' <summary>
    ''' Default FIR span. The tap loops run 0 To 200 inclusive, giving 201 taps to match the
    ''' 201-entry coefficient tables.
    ''' </summary>
    Friend cstFilterLength = 200
    ''' <summary>
    ''' Large FIR span. Looping 0 To 500 inclusive gives 501 taps, one per entry of the two
    ''' 500-point tables.
    ''' </summary>
    Friend cstLargeFilterLength = 500
    ''' <summary>
    ''' (488 + 1) × 32 + 2 × 500 + 1 = 15648 + 1001 = 16649. This is the upper bound of every trace
    ''' array, so each array holds 16650 values. A shot with more samples than that makes
    ''' GetAcousticSignal fail and return False. The value is computed once, from the field values
    ''' present when the module initializes.
    ''' </summary>
    Friend cstMaximumSignalPoints As Int32 = CInt((Math.Truncate(cstSamplesPerSecond) + 1) * 32 + 2 * (cstLargeFilterLength) + 1)

    '---------------------------------------------------------------------------
    '                       BAND PASS FILTERED DATA
    ' PURPOSE:
    '           A Bandpass filter will be used to remove the high and low
    '           frequencies from the data signal.
    ' INPUT:    The original point array, the array to fill, the rescale
    '           maximum and the ID of the FIR filter vector to use.
    ' OUTPUT:   The band pass filtered point array (overwrites the passed array)
    '---------------------------------------------------------------------------
    Friend Sub ApplyBandPassFilter(ByVal DataPoints() As Double, ByRef BandPassFilteredData() As Double, ByVal ReScaleMax As Double, ByVal strFIRFilterVectorID As String)

        ' Any runtime error skips only the failing statement and execution carries on. An example
        ' is an index past the end of a caller's array. As a result, the routine never raises an
        ' error to its caller.
        On Error GoTo ApplyBandPassFilterError

        'Loading the Band Passed Vectors (sampling rate at 488.281 Hz)
        Static lSpareCollarCoeff() As Double = {
            15, 15, 14, 12, 10, 7, 3, -2, -6, -11,
            -16, -20, -24, -27, -29, -29, -28, -25, -21, -15,
            -8, 0, 8, 16, 24, 30, 35, 38, 38, 37,
            33, 28, 21, 14, 8, 2, -2, -4, -3, 0,
            6, 14, 24, 33, 41, 47, 48, 44, 34, 17,
            -7, -37, -73, -112, -152, -190, -224, -249, -262, -262,
            -245, -211, -160, -91, -9, 85, 186, 288, 385, 472,
            541, 588, 608, 597, 553, 476, 368, 233, 77, -94,
            -270, -442, -602, -739, -845, -913, -937, -916, -847, -734,
            -581, -394, -183, 41, 268, 485, 681, 846, 970, 1047,
            1074, 1047, 970, 846, 681, 485, 268, 41, -183, -394, -581,
            -734, -847, -916, -937, -913, -845, -739, -602, -442, -270,
            -94, 77, 233, 368, 476, 553, 597, 608, 588, 541,
            472, 385, 288, 186, 85, -9, -91, -160, -211, -245,
            -262, -262, -249, -224, -190, -152, -112, -73, -37, -7,
            17, 34, 44, 48, 47, 41, 33, 24, 14, 6,
            0, -3, -4, -2, 2, 8, 14, 21, 28, 33,
            37, 38, 38, 35, 30, 24, 16, 8, 0, -8,
            -15, -21, -25, -28, -29, -29, -27, -24, -20, -16,
            -11, -6, -2, 3, 7, 10, 12, 14, 15, 15
        }
        ' Integer coefficient tables of 201 entries each, mirror-symmetric about entry 100. They
        ' are Static, so each array is built once and reused on later calls. The weighted sums are
        ' divided by 2^15 later, which keeps the weights as whole numbers while scaling the result
        ' back down. This table also serves the Case Else default, and that default is what the
        ' empty ID passed by GetAcousticSignal selects.
        Static l13_to_21CollarCoeff() As Double = {
            15, 15, 14, 12, 10, 7, 3, -2, -6, -11,
            -16, -20, -24, -27, -29, -29, -28, -25, -21, -15,
            -8, 0, 8, 16, 24, 30, 35, 38, 38, 37,
            33, 28, 21, 14, 8, 2, -2, -4, -3, 0,
            6, 14, 24, 33, 41, 47, 48, 44, 34, 17,
            -7, -37, -73, -112, -152, -190, -224, -249, -262, -262,
            -245, -211, -160, -91, -9, 85, 186, 288, 385, 472,
            541, 588, 608, 597, 553, 476, 368, 233, 77, -94,
            -270, -442, -602, -739, -845, -913, -937, -916, -847, -734,
            -581, -394, -183, 41, 268, 485, 681, 846, 970, 1047,
            1074, 1047, 970, 846, 681, 485, 268, 41, -183, -394, -581,
            -734, -847, -916, -937, -913, -845, -739, -602, -442, -270,
            -94, 77, 233, 368, 476, 553, 597, 608, 588, 541,
            472, 385, 288, 186, 85, -9, -91, -160, -211, -245,
            -262, -262, -249, -224, -190, -152, -112, -73, -37, -7,
            17, 34, 44, 48, 47, 41, 33, 24, 14, 6,
            0, -3, -4, -2, 2, 8, 14, 21, 28, 33,
            37, 38, 38, 35, 30, 24, 16, 8, 0, -8,
            -15, -21, -25, -28, -29, -29, -27, -24, -20, -16,
            -11, -6, -2, 3, 7, 10, 12, 14, 15, 15
        }
        Static l10CollarCoeff() As Double = {
            -10, -8, -6, -3, 0, 3, 7, 10, 14, 17,
            21, 24, 26, 27, 28, 28, 26, 24, 20, 15,
            10, 4, -3, -10, -17, -23, -28, -32, -35, -36,
            -36, -34, -30, -25, -20, -14, -9, -4, -1, 0,
            -1, -5, -12, -22, -34, -48, -63, -78, -92, -103,
            -111, -113, -110, -98, -79, -52, -17, 27, 77, 132,
            190, 248, 305, 357, 401, 434, 454, 458, 444, 411,
            359, 289, 201, 97, -19, -144, -272, -400, -523, -634,
            -730, -805, -856, -879, -872, -834, -765, -667, -543, -395,
            -230, -51, 133, 317, 493, 656, 798, 915, 1002, 1056,
            1074, 1056, 1002, 915, 798, 656, 493, 317, 133, -51, -230,
            -395, -543, -667, -765, -834, -872, -879, -856, -805, -730,
            -634, -523, -400, -272, -144, -19, 97, 201, 289, 359,
            411, 444, 458, 454, 434, 401, 357, 305, 248, 190,
            132, 77, 27, -17, -52, -79, -98, -110, -113, -111,
            -103, -92, -78, -63, -48, -34, -22, -12, -5, -1,
            0, -1, -4, -9, -14, -20, -25, -30, -34, -36,
            -36, -35, -32, -28, -23, -17, -10, -3, 4, 10,
            15, 20, 24, 26, 28, 28, 27, 26, 24, 21,
            17, 14, 10, 7, 3, 0, -3, -6, -8, -10
        }
        Static l4_to_12CollarCoeff() As Double = {
            10, 11, 13, 14, 16, 17, 19, 20, 21, 22,
            23, 24, 24, 25, 24, 24, 22, 21, 19, 16,
            13, 10, 7, 3, -1, -5, -9, -13, -16, -19,
            -22, -23, -24, -24, -22, -20, -16, -12, -6, 0,
            7, 15, 23, 30, 38, 44, 49, 53, 55, 54,
            51, 45, 35, 22, 4, -17, -41, -70, -102, -138,
            -176, -217, -259, -302, -346, -389, -431, -470, -505, -537,
            -562, -582, -595, -600, -597, -584, -563, -532, -491, -441,
            -382, -315, -240, -157, -69, 25, 121, 221, 321, 420,
            517, 611, 699, 781, 854, 919, 973, 1017, 1048, 1067,
            1074, 1067, 1048, 1017, 973, 919, 854, 781, 699, 611, 517,
            420, 321, 221, 121, 25, -69, -157, -240, -315, -382,
            -441, -491, -532, -563, -584, -597, -600, -595, -582, -562,
            -537, -505, -470, -431, -389, -346, -302, -259, -217, -176,
            -138, -102, -70, -41, -17, 4, 22, 35, 45, 51,
            54, 55, 53, 49, 44, 38, 30, 23, 15, 7,
            0, -6, -12, -16, -20, -22, -24, -24, -23, -22,
            -19, -16, -13, -9, -5, -1, 3, 7, 10, 13,
            16, 19, 21, 22, 24, 24, 25, 24, 24, 23,
            22, 21, 20, 19, 17, 16, 14, 13, 11, 10
        }
        Static l6_to_10CollarCoeff() As Double = {
            -6, -7, -8, -9, -10, -11, -13, -14, -15, -16,
            -17, -18, -19, -20, -20, -20, -20, -19, -18, -17,
            -14, -11, -8, -4, 2, 7, 14, 21, 29, 38,
            47, 57, 67, 77, 87, 97, 107, 116, 124, 131,
            137, 142, 145, 146, 146, 143, 137, 130, 119, 106,
            91, 73, 53, 30, 6, -21, -49, -78, -109, -140,
            -171, -202, -232, -261, -288, -313, -336, -355, -372, -384,
            -393, -397, -396, -391, -380, -365, -345, -320, -291, -257,
            -220, -178, -134, -87, -38, 13, 65, 117, 168, 219,
            267, 314, 357, 397, 432, 463, 489, 510, 525, 534,
            537, 534, 525, 510, 489, 463, 432, 397, 357, 314, 267,
            219, 168, 117, 65, 13, -38, -87, -134, -178, -220,
            -257, -291, -320, -345, -365, -380, -391, -396, -397, -393,
            -384, -372, -355, -336, -313, -288, -261, -232, -202, -171,
            -140, -109, -78, -49, -21, 6, 30, 53, 73, 91,
            106, 119, 130, 137, 143, 146, 146, 145, 142, 137,
            131, 124, 116, 107, 97, 87, 77, 67, 57, 47,
            38, 29, 21, 14, 7, 2, -4, -8, -11, -14,
            -17, -18, -19, -20, -20, -20, -20, -19, -18, -17,
            -16, -15, -14, -13, -11, -10, -9, -8, -7, -6
        }
        Static l3_to_13CollarCoeff() As Double = {
            -2, -1, 0, 1, 2, 3, 4, 6, 8, 9,
            11, 13, 14, 16, 17, 18, 19, 19, 18, 17,
            15, 12, 8, 4, -2, -8, -15, -22, -30, -39,
            -47, -56, -64, -72, -78, -84, -89, -92, -93, -93,
            -91, -87, -81, -74, -65, -56, -46, -35, -25, -15,
            -7, -1, 3, 4, 1, -6, -17, -32, -52, -77,
            -107, -141, -179, -221, -265, -310, -357, -403, -448, -489,
            -527, -559, -584, -602, -610, -608, -596, -572, -536, -488,
            -428, -357, -274, -182, -80, 29, 144, 264, 386, 509,
            630, 748, 860, 964, 1058, 1142, 1212, 1268, 1309, 1334,
            1342, 1334, 1309, 1268, 1212, 1142, 1058, 964, 860, 748, 630,
            509, 386, 264, 144, 29, -80, -182, -274, -357, -428,
            -488, -536, -572, -596, -608, -610, -602, -584, -559, -527,
            -489, -448, -403, -357, -310, -265, -221, -179, -141, -107,
            -77, -52, -32, -17, -6, 1, 4, 3, -1, -7,
            -15, -25, -35, -46, -56, -65, -74, -81, -87, -91,
            -93, -93, -92, -89, -84, -78, -72, -64, -56, -47,
            -39, -30, -22, -15, -8, -2, 4, 8, 12, 15,
            17, 18, 19, 19, 18, 17, 16, 14, 13, 11,
            9, 8, 6, 4, 3, 2, 1, 0, -1, -2
        }
        Static l2_to_14CollarCoeff() As Double = {
            -11, -12, -13, -14, -15, -15, -16, -16, -16, -15,
            -14, -13, -12, -11, -9, -7, -5, -3, -1, 1,
            2, 2, 2, 1, -1, -4, -8, -14, -20, -28,
            -37, -47, -58, -70, -81, -93, -104, -115, -124, -131,
            -137, -141, -142, -140, -136, -129, -119, -108, -94, -79,
            -62, -46, -30, -15, -2, 7, 14, 16, 12, 4,
            -11, -31, -58, -90, -128, -170, -216, -265, -315, -365,
            -413, -458, -498, -531, -556, -570, -572, -562, -538, -499,
            -446, -378, -295, -198, -89, 32, 162, 300, 443, 588,
            733, 875, 1011, 1139, 1256, 1360, 1447, 1518, 1569, 1600,
            1611, 1600, 1569, 1518, 1447, 1360, 1256, 1139, 1011, 875, 733,
            588, 443, 300, 162, 32, -89, -198, -295, -378, -446,
            -499, -538, -562, -572, -570, -556, -531, -498, -458, -413,
            -365, -315, -265, -216, -170, -128, -90, -58, -31, -11,
            4, 12, 16, 14, 7, -2, -15, -30, -46, -62,
            -79, -94, -108, -119, -129, -136, -140, -142, -141, -137,
            -131, -124, -115, -104, -93, -81, -70, -58, -47, -37,
            -28, -20, -14, -8, -4, -1, 1, 2, 2, 2,
            1, -1, -3, -5, -7, -9, -11, -12, -13, -14,
            -15, -16, -16, -16, -15, -15, -14, -13, -12, -11
        }
        Static l15_to_19CollarCoeff() As Double = {
            -9, -9, -9, -8, -6, -4, -2, 1, 4, 8,
            12, 15, 19, 22, 24, 25, 25, 24, 20, 15,
            8, 0, -10, -20, -32, -43, -53, -62, -69, -72,
            -72, -68, -60, -47, -30, -9, 15, 41, 68, 94,
            117, 137, 151, 159, 159, 151, 134, 108, 74, 33,
            -12, -61, -111, -159, -202, -237, -263, -278, -279, -266,
            -238, -197, -143, -79, -7, 69, 145, 218, 283, 338,
            378, 401, 404, 388, 352, 297, 226, 140, 46, -55,
            -155, -251, -336, -408, -461, -493, -501, -485, -445, -382,
            -300, -202, -94, 21, 135, 244, 342, 424, 486, 524,
            537, 524, 486, 424, 342, 244, 135, 21, -94, -202, -300,
            -382, -445, -485, -501, -493, -461, -408, -336, -251, -155,
            -55, 46, 140, 226, 297, 352, 388, 404, 401, 378,
            338, 283, 218, 145, 69, -7, -79, -143, -197, -238,
            -266, -279, -278, -263, -237, -202, -159, -111, -61, -12,
            33, 74, 108, 134, 151, 159, 159, 151, 137, 117,
            94, 68, 41, 15, -9, -30, -47, -60, -68, -72,
            -72, -69, -62, -53, -43, -32, -20, -10, 0, 8,
            15, 20, 24, 25, 25, 24, 22, 19, 15, 12,
            8, 4, 1, -2, -4, -6, -8, -9, -9, -9
        }
        Static l5_to_11CollarCoeff() As Double = {
            7, 8, 8, 8, 9, 9, 9, 9, 9, 8,
            8, 7, 6, 5, 4, 3, 2, 1, 1, 0,
            -1, -1, -1, -1, 0, 2, 4, 7, 11, 15,
            21, 27, 34, 41, 49, 58, 67, 76, 84, 93,
            101, 108, 114, 119, 122, 123, 122, 118, 111, 101,
            89, 73, 54, 32, 6, -22, -54, -87, -123, -161,
            -199, -239, -278, -317, -354, -390, -423, -453, -478, -500,
            -515, -526, -529, -527, -517, -500, -476, -445, -407, -362,
            -311, -254, -192, -125, -54, 19, 95, 171, 247, 323,
            396, 465, 531, 591, 645, 693, 732, 764, 787, 801,
            805, 801, 787, 764, 732, 693, 645, 591, 531, 465, 396,
            323, 247, 171, 95, 19, -54, -125, -192, -254, -311,
            -362, -407, -445, -476, -500, -517, -527, -529, -526, -515,
            -500, -478, -453, -423, -390, -354, -317, -278, -239, -199,
            -161, -123, -87, -54, -22, 6, 32, 54, 73, 89,
            101, 111, 118, 122, 123, 122, 119, 114, 108, 101,
            93, 84, 76, 67, 58, 49, 41, 34, 27, 21,
            15, 11, 7, 4, 2, 0, -1, -1, -1, -1,
            0, 1, 1, 2, 3, 4, 5, 6, 7, 8,
            8, 9, 9, 9, 9, 9, 8, 8, 8, 7
        }
        Static l3_to_11CollarCoeff() As Double = {
            14, 14, 13, 13, 13, 12, 11, 10, 9, 8,
            6, 4, 2, 0, -3, -6, -9, -12, -15, -19,
            -22, -25, -28, -31, -33, -35, -36, -37, -37, -37,
            -36, -34, -31, -28, -24, -20, -15, -10, -5, 0,
            5, 9, 12, 14, 14, 13, 10, 5, -3, -13,
            -25, -40, -58, -79, -102, -128, -155, -185, -216, -248,
            -281, -314, -347, -378, -407, -434, -458, -478, -494, -505,
            -510, -509, -501, -487, -465, -436, -400, -357, -307, -250,
            -186, -117, -43, 35, 117, 201, 287, 373, 458, 542,
            623, 701, 773, 839, 899, 951, 994, 1029, 1054, 1069,
            1074, 1069, 1054, 1029, 994, 951, 899, 839, 773, 701, 623,
            542, 458, 373, 287, 201, 117, 35, -43, -117, -186,
            -250, -307, -357, -400, -436, -465, -487, -501, -509, -510,
            -505, -494, -478, -458, -434, -407, -378, -347, -314, -281,
            -248, -216, -185, -155, -128, -102, -79, -58, -40, -25,
            -13, -3, 5, 10, 13, 14, 14, 12, 9, 5,
            0, -5, -10, -15, -20, -24, -28, -31, -34, -36,
            -37, -37, -37, -36, -35, -33, -31, -28, -25, -22,
            -19, -15, -12, -9, -6, -3, 0, 2, 4, 6,
            8, 9, 10, 11, 12, 13, 13, 13, 14, 14
        }
        Static l5_to_13CollarCoeff() As Double = {
            -8, -7, -6, -4, -2, 0, 2, 5, 7, 10,
            13, 16, 19, 22, 25, 28, 30, 32, 34, 35,
            36, 36, 35, 34, 32, 29, 26, 22, 18, 13,
            9, 5, 1, -3, -5, -7, -7, -6, -4, 0,
            6, 13, 22, 32, 42, 54, 66, 78, 89, 99,
            107, 112, 115, 114, 109, 100, 85, 66, 41, 10,
            -25, -66, -111, -160, -212, -266, -322, -377, -432, -484,
            -532, -576, -612, -641, -662, -672, -672, -660, -636, -601,
            -553, -494, -423, -342, -251, -153, -48, 62, 175, 289,
            403, 513, 618, 716, 805, 884, 950, 1003, 1042, 1066,
            1074, 1066, 1042, 1003, 950, 884, 805, 716, 618, 513, 403,
            289, 175, 62, -48, -153, -251, -342, -423, -494, -553,
            -601, -636, -660, -672, -672, -662, -641, -612, -576, -532,
            -484, -432, -377, -322, -266, -212, -160, -111, -66, -25,
            10, 41, 66, 85, 100, 109, 114, 115, 112, 107,
            99, 89, 78, 66, 54, 42, 32, 22, 13, 6,
            0, -4, -6, -7, -7, -5, -3, 1, 5, 9,
            13, 18, 22, 26, 29, 32, 34, 35, 36, 36,
            35, 34, 32, 30, 28, 25, 22, 19, 16, 13,
            10, 7, 5, 2, 0, -2, -4, -6, -7, -8
        }
        Static l5_to_12CollarCoeff() As Double = {
            1, 3, 4, 6, 8, 10, 11, 13, 14, 16,
            17, 18, 19, 20, 20, 20, 20, 19, 18, 17,
            15, 13, 11, 9, 7, 5, 3, 1, 0, 0,
            0, 1, 3, 6, 10, 15, 22, 29, 37, 47,
            57, 67, 77, 87, 97, 106, 113, 118, 122, 122,
            120, 114, 105, 92, 75, 53, 27, -3, -36, -74,
            -115, -158, -203, -250, -298, -345, -391, -435, -476, -513,
            -545, -570, -589, -601, -604, -598, -584, -560, -526, -483,
            -431, -371, -302, -227, -145, -58, 33, 127, 221, 315,
            408, 497, 581, 659, 729, 791, 843, 885, 915, 933,
            939, 933, 915, 885, 843, 791, 729, 659, 581, 497, 408,
            315, 221, 127, 33, -58, -145, -227, -302, -371, -431,
            -483, -526, -560, -584, -598, -604, -601, -589, -570, -545,
            -513, -476, -435, -391, -345, -298, -250, -203, -158, -115,
            -74, -36, -3, 27, 53, 75, 92, 105, 114, 120,
            122, 122, 118, 113, 106, 97, 87, 77, 67, 57,
            47, 37, 29, 22, 15, 10, 6, 3, 1, 0,
            0, 0, 1, 3, 5, 7, 9, 11, 13, 15,
            17, 18, 19, 20, 20, 20, 20, 19, 18, 17,
            16, 14, 13, 11, 10, 8, 6, 4, 3, 1
        }
        ' The two 500-point tables each hold 501 entries, matching the inclusive 0 To 500 tap
        ' loop. Only the two BP501PTS IDs select them, and those IDs also switch the window length
        ' and the end of the computed span.
        Static l4_to_12CollarCoeff_500PointFilter() As Double = {
            2, 1, 1, 1, 1, 0, 0, 0, -1, -1,
            -1, -2, -2, -2, -2, -2, -2, -2, -2, -1,
            -1, 0, 1, 1, 2, 3, 4, 5, 6, 7,
            8, 9, 10, 11, 11, 12, 12, 13, 13, 13,
            12, 12, 11, 11, 10, 9, 8, 6, 5, 4,
            2, 1, 0, -2, -3, -4, -5, -5, -6, -6,
            -6, -6, -5, -4, -4, -2, -1, 0, 2, 3,
            4, 6, 7, 8, 8, 9, 9, 8, 8, 7,
            5, 3, 0, -2, -6, -9, -13, -17, -22, -26,
            -30, -34, -38, -42, -45, -48, -50, -52, -53, -53,
            -53, -52, -50, -47, -44, -40, -36, -31, -26, -20,
            -15, -9, -4, 2, 7, 11, 15, 18, 20, 22,
            22, 22, 21, 19, 16, 13, 9, 4, 0, -5,
            -10, -15, -19, -23, -27, -29, -30, -30, -29, -26,
            -22, -17, -10, -2, 8, 19, 30, 43, 56, 70,
            83, 97, 110, 122, 134, 144, 152, 159, 164, 167,
            168, 166, 162, 156, 148, 138, 126, 112, 97, 80,
            63, 46, 29, 12, -5, -20, -33, -45, -55, -62,
            -67, -69, -68, -65, -59, -51, -41, -28, -14, 1,
            16, 32, 47, 61, 74, 84, 92, 97, 97, 94,
            86, 74, 56, 34, 7, -25, -62, -102, -147, -194,
            -243, -294, -346, -398, -448, -497, -542, -583, -619, -649,
            -672, -687, -694, -692, -681, -660, -629, -589, -540, -481,
            -413, -338, -255, -166, -72, 26, 126, 228, 330, 430,
            527, 620, 708, 788, 860, 923, 976, 1019, 1049, 1068,
            1074, 1068, 1049, 1019, 976, 923, 860, 788, 708, 620, 527,
            430, 330, 228, 126, 26, -72, -166, -255, -338, -413,
            -481, -540, -589, -629, -660, -681, -692, -694, -687, -672,
            -649, -619, -583, -542, -497, -448, -398, -346, -294, -243,
            -194, -147, -102, -62, -25, 7, 34, 56, 74, 86,
            94, 97, 97, 92, 84, 74, 61, 47, 32, 16,
            1, -14, -28, -41, -51, -59, -65, -68, -69, -67,
            -62, -55, -45, -33, -20, -5, 12, 29, 46, 63,
            80, 97, 112, 126, 138, 148, 156, 162, 166, 168,
            167, 164, 159, 152, 144, 134, 122, 110, 97, 83,
            70, 56, 43, 30, 19, 8, -2, -10, -17, -22,
            -26, -29, -30, -30, -29, -27, -23, -19, -15, -10,
            -5, 0, 4, 9, 13, 16, 19, 21, 22, 22,
            22, 20, 18, 15, 11, 7, 2, -4, -9, -15,
            -20, -26, -31, -36, -40, -44, -47, -50, -52, -53,
            -53, -53, -52, -50, -48, -45, -42, -38, -34, -30,
            -26, -22, -17, -13, -9, -6, -2, 0, 3, 5,
            7, 8, 8, 9, 9, 8, 8, 7, 6, 4,
            3, 2, 0, -1, -2, -4, -4, -5, -6, -6,
            -6, -6, -5, -5, -4, -3, -2, 0, 1, 2,
            4, 5, 6, 8, 9, 10, 11, 11, 12, 12,
            13, 13, 13, 12, 12, 11, 11, 10, 9, 8,
            7, 6, 5, 4, 3, 2, 1, 1, 0, -1,
            -1, -2, -2, -2, -2, -2, -2, -2, -2, -1,
            -1, -1, 0, 0, 0, 1, 1, 1, 1, 2
        }
        Static l13_to_21CollarCoeff_500PointFilter() As Double = {
            -1, -1, -1, -1, -1, 0, 0, 0, 1, 1,
            1, 1, 1, 0, -1, -1, -2, -3, -4, -5,
            -6, -6, -6, -6, -5, -4, -3, -1, 1, 3,
            5, 7, 9, 11, 12, 12, 12, 11, 9, 7,
            5, 2, -1, -4, -7, -9, -11, -13, -13, -14,
            -13, -12, -10, -8, -5, -3, 0, 2, 4, 5,
            6, 6, 6, 5, 4, 2, 1, 0, -1, -1,
            0, 1, 3, 5, 8, 11, 14, 17, 19, 20,
            20, 18, 15, 11, 6, -1, -9, -16, -24, -31,
            -38, -42, -45, -46, -44, -39, -33, -24, -14, -2,
            9, 21, 32, 42, 49, 54, 56, 56, 52, 46,
            38, 28, 17, 6, -5, -14, -22, -28, -32, -33,
            -32, -29, -25, -19, -13, -8, -4, -1, 0, -1,
            -5, -10, -17, -24, -32, -39, -44, -46, -46, -41,
            -33, -21, -5, 14, 34, 56, 77, 96, 112, 123,
            128, 127, 119, 103, 82, 54, 22, -12, -48, -82,
            -114, -140, -160, -172, -176, -171, -157, -135, -107, -73,
            -37, 0, 35, 67, 94, 114, 126, 131, 128, 118,
            102, 83, 61, 40, 20, 5, -6, -10, -8, 0,
            14, 31, 49, 67, 81, 89, 90, 80, 60, 29,
            -12, -62, -118, -177, -236, -289, -333, -363, -376, -369,
            -339, -287, -214, -120, -11, 109, 234, 357, 472, 571,
            647, 694, 709, 688, 631, 537, 412, 258, 84, -102,
            -292, -474, -641, -781, -887, -953, -973, -946, -871, -751,
            -592, -400, -186, 41, 270, 487, 683, 847, 971, 1048,
            1074, 1048, 971, 847, 683, 487, 270, 41, -186, -400, -592,
            -751, -871, -946, -973, -953, -887, -781, -641, -474, -292,
            -102, 84, 258, 412, 537, 631, 688, 709, 694, 647,
            571, 472, 357, 234, 109, -11, -120, -214, -287, -339,
            -369, -376, -363, -333, -289, -236, -177, -118, -62, -12,
            29, 60, 80, 90, 89, 81, 67, 49, 31, 14,
            0, -8, -10, -6, 5, 20, 40, 61, 83, 102,
            118, 128, 131, 126, 114, 94, 67, 35, 0, -37,
            -73, -107, -135, -157, -171, -176, -172, -160, -140, -114,
            -82, -48, -12, 22, 54, 82, 103, 119, 127, 128,
            123, 112, 96, 77, 56, 34, 14, -5, -21, -33,
            -41, -46, -46, -44, -39, -32, -24, -17, -10, -5,
            -1, 0, -1, -4, -8, -13, -19, -25, -29, -32,
            -33, -32, -28, -22, -14, -5, 6, 17, 28, 38,
            46, 52, 56, 56, 54, 49, 42, 32, 21, 9,
            -2, -14, -24, -33, -39, -44, -46, -45, -42, -38,
            -31, -24, -16, -9, -1, 6, 11, 15, 18, 20,
            20, 19, 17, 14, 11, 8, 5, 3, 1, 0,
            -1, -1, 0, 1, 2, 4, 5, 6, 6, 6,
            5, 4, 2, 0, -3, -5, -8, -10, -12, -13,
            -14, -13, -13, -11, -9, -7, -4, -1, 2, 5,
            7, 9, 11, 12, 12, 12, 11, 9, 7, 5,
            3, 1, -1, -3, -4, -5, -6, -6, -6, -6,
            -5, -4, -3, -2, -1, -1, 0, 1, 1, 1,
            1, 1, 0, 0, 0, -1, -1, -1, -1, -1
        }
        ' Offset from an output index to the first input of its window. Half-way minus half the
        ' filter length makes it 0 for both filter sizes, so output s reads inputs s to s +
        ' filterLength.
        Dim shSamplerStart As Int16
        ' Number of outputs computed. It is 16649 - 200 = 16449 for the 201-tap case and 16649 -
        ' 500 = 16149 for the 501-tap case, so the last window ends at input index 16648 either
        ' way.
        Dim lhSamplerHalfWay As UInt16
        Dim lhSamplerLast As UInt16
        ' Int16 is wide enough for every index used here, because the largest is 16649 against a
        ' limit of 32767.
        Dim sbSampler As Int16
        ' Despite its name, this accumulates a weighted sum rather than a mean.
        Dim shAverage As Double
        ' First holds half the filter length for the padding loops. It is then reused as the tap
        ' index, so its earlier value is lost once convolution starts.
        Dim shCounter As Int16
        ' 2^15 = 32768. Dividing each sum by it removes the integer scale of the tables; for
        ' example, one tap of weight 1074 on a sample of 32767 contributes about 1074.
        Dim BitScale As Double = 2 ^ 15
        Dim filterLength As UInt16

        ' Picks the window size from the ID. An unknown or empty ID falls back to the 200-point
        ' settings, which matches the default table chosen inside the tap loop.
        Select Case strFIRFilterVectorID 'and one must assume that the filter is derrived from a parent screen
            Case "BP201PTS 10-18", "BP201PTS 04-12", "BP201PTS 06-10", "BP201PTS 03-13",
              "BP201PTS 02-14", "BP201PTS 15-19", "BP201PTS 05-11",
              "BP201PTS 03-11", "BP201PTS 05-13", "BP201PTS 05-12", "BP201PTS 13-21"

                ' For 200 points: half-way 100, last 16449, padding 100.
                lhSamplerHalfWay = cstFilterLength \ 2 'default value for 200 filter 
                lhSamplerLast = cstMaximumSignalPoints - cstFilterLength
                filterLength = cstFilterLength
                shCounter = CShort(cstFilterLength / 2)

            ' For 500 points: half-way 250, last 16649 - 500 = 16149, padding 250.
            Case "BP501PTS 04-12", "BP501PTS 13-21"
                lhSamplerHalfWay = cstLargeFilterLength \ 2 'value for 500 filter 
                lhSamplerLast = cstMaximumSignalPoints - cstLargeFilterLength
                filterLength = cstLargeFilterLength
                shCounter = CShort(cstLargeFilterLength / 2)

            Case Else

                'set to defaults
                lhSamplerHalfWay = cstFilterLength \ 2 'default value for 200 filter 
                lhSamplerLast = cstMaximumSignalPoints - cstFilterLength
                filterLength = cstFilterLength
                shCounter = CShort(cstFilterLength / 2)
        End Select

        'ZERO THE INITIAL ARRAY VALUES, FROM 0 TO cstFilterLength \ 2.
        For sbSampler = 0 To shCounter - 1
            BandPassFilteredData(sbSampler) = 0.0
        Next sbSampler

        'AND ZERO THE ARRAY VALUES FROM THE END OF ACTUAL DATA TO THE LAST POINT.
        For sbSampler = (shCounter + lhSamplerLast) To 2 * shCounter + lhSamplerLast - 1
            BandPassFilteredData(sbSampler) = 0.0
        Next sbSampler

        'LOAD DATA STARTING AT cstFilterLength \ 2 TO lhSamplerLast
        For sbSampler = shCounter To lhSamplerLast + shCounter - 1
            BandPassFilteredData(sbSampler) = Math.Abs(DataPoints(sbSampler - (shCounter)))
        Next sbSampler

        'CALCULATE POINT VALUES STARTING AT 0 TO cstFilterLength \ 2, AND USE
        'THE DATA POINTED TO AS A BASELINE.
        shSamplerStart = CShort(lhSamplerHalfWay - filterLength \ 2)
        ' Each output s is the weighted sum of DataPoints(s) through DataPoints(s + 200), or s +
        ' 500, read straight from the input array. Output s therefore sits at the start of its
        ' window, which the shift below moves to the centre.
        For sbSampler = 0 To lhSamplerLast - 1
            shAverage = 0.0
            ' Inclusive bound, giving 201 or 501 taps, one per entry of the matching table.
            For shCounter = 0 To CShort(filterLength)
                ' The table is chosen on every tap by comparing the ID string. All cases have the
                ' same form and differ only in which coefficient array they read.
                Select Case strFIRFilterVectorID
                    Case "BP201PTS 13-21"
                        shAverage = shAverage + (l13_to_21CollarCoeff(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case "BP201PTS 10-18"
                        shAverage = shAverage + (l10CollarCoeff(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case "BP201PTS 04-12"
                        shAverage = shAverage + (l4_to_12CollarCoeff(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case "BP201PTS 06-10"
                        shAverage = shAverage + (l6_to_10CollarCoeff(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case "BP201PTS 03-13"
                        shAverage = shAverage + (l3_to_13CollarCoeff(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case "BP201PTS 02-14"
                        shAverage = shAverage + (l2_to_14CollarCoeff(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case "BP201PTS 15-19"
                        shAverage = shAverage + (l15_to_19CollarCoeff(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case "BP201PTS 05-11"
                        shAverage = shAverage + (l5_to_11CollarCoeff(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case "BP201PTS 03-11"
                        shAverage = shAverage + (l3_to_11CollarCoeff(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case "BP201PTS 05-13"
                        shAverage = shAverage + (l5_to_13CollarCoeff(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case "BP201PTS 05-12"
                        shAverage = shAverage + (l5_to_12CollarCoeff(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case "BP501PTS 04-12"
                        shAverage = shAverage + (l4_to_12CollarCoeff_500PointFilter(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case "BP501PTS 13-21"
                        shAverage = shAverage + (l13_to_21CollarCoeff_500PointFilter(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                    Case Else
                        'default for 201 filter
                        shAverage = shAverage + (l13_to_21CollarCoeff(shCounter)) * DataPoints(sbSampler + shSamplerStart + shCounter)

                End Select
            Next shCounter
            ' The sum is rounded to a whole number after the 2^15 scale is removed; for example, a
            ' sum of 3,276,800 stores 100.
            BandPassFilteredData(sbSampler) = System.Math.Round(shAverage / BitScale)
        Next sbSampler

        'CALCULATE POINT VALUES STARTING AT LSERPOINT TO lhSamplerLast
        shSamplerStart = CShort(((filterLength) \ 2))
        ' Moves outputs up by half the window so each sits at the centre of the samples it summed;
        ' the sum over samples 100 to 300 lands at 200. Walking downward moves each value before
        ' anything is written over it. Indices below half the window keep their unshifted values.
        For sbSampler = lhSamplerLast - 1 - shSamplerStart To 0 Step -1
            BandPassFilteredData(sbSampler + shSamplerStart) = BandPassFilteredData(sbSampler)
        Next sbSampler

        'AND ZERO FROM THE END OF ARRAY TO CURRENT END.
        shSamplerStart = CShort(UBound(BandPassFilteredData))
        ' Clears from lhSamplerLast - 1 through UBound, which is 16448 to 16649 with the 200-point
        ' filter, so nothing past the shifted outputs survives. The rescale that follows covers
        ' the first lhSamplerLast entries and sets their largest magnitude to ReScaleMax.
        For shCounter = lhSamplerLast - 1 To shSamplerStart
            BandPassFilteredData(shCounter) = 0.0
        Next shCounter

        'SCALE THE DATA.
        ReScaleValues(ReScaleMax, BandPassFilteredData, lhSamplerLast)

        Exit Sub

' Resume Next continues at the statement after the one that failed, inside whatever loop was
' running at the time.
ApplyBandPassFilterError:
        'ERROR CHECKING
        Resume Next

    End Sub


    '---------------------------------------------------------------------------
    '                       START KICK FILTERED DATA
    ' PURPOSE:
    '           Run the start kick filter over the signal.
    ' INPUT:    original data points.  These are the full signal needed
    '           to calculate the start kick signal.
    ' OUTPUT:   The start kick data points
    '---------------------------------------------------------------------------
    Friend Sub SKFilter(ByVal DataPoints() As Double, ByRef LowPassFilteredData() As Double, ByVal ReScaleMax As Double)
        'if an error occurs, forget it

        On Error GoTo SKFilterError

        ' 201 integer weights, symmetric about entry 100 (value 2147). The table is Static, so it
        ' is built once and read on every tap of every output.
        Static SKcoeff() As Double = {
            8, 8, 8, 8, 7, 6, 5, 3, 1, -1,
            -4, -6, -9, -11, -14, -16, -17, -18, -18, -17,
            -15, -12, -9, -4, 2, 8, 14, 21, 28, 34,
            39, 42, 45, 45, 43, 39, 32, 23, 12, 0,
            -15, -30, -45, -59, -73, -84, -92, -97, -98, -95,
            -86, -73, -55, -32, -6, 23, 53, 84, 114, 142,
            165, 183, 195, 198, 193, 178, 154, 120, 77, 27,
            -30, -91, -154, -216, -275, -327, -370, -401, -417, -415,
            -394, -352, -288, -201, -93, 35, 183, 346, 523, 709,
            900, 1093, 1281, 1461, 1628, 1778, 1906, 2009, 2085, 2132,
            2147, 2132, 2085, 2009, 1906, 1778, 1628, 1461, 1281, 1093, 900,
            709, 523, 346, 183, 35, -93, -201, -288, -352, -394,
            -415, -417, -401, -370, -327, -275, -216, -154, -91, -30,
            27, 77, 120, 154, 178, 193, 198, 195, 183, 165,
            142, 114, 84, 53, 23, -6, -32, -55, -73, -86,
            -95, -98, -97, -92, -84, -73, -59, -45, -30, -15,
            0, 12, 23, 32, 39, 43, 45, 45, 42, 39,
            34, 28, 21, 14, 8, 2, -4, -9, -12, -15,
            -17, -18, -18, -17, -16, -14, -11, -9, -6, -4,
            -1, 1, 3, 5, 6, 7, 8, 8, 8, 8
        }
        ' Zero-padded working copy bounded 0 To 16849 and allocated on each call. It holds 100
        ' zeros, then the input samples, then 100 more zeros, so every 201-tap window stays inside
        ' the array even at the first and last outputs.
        Dim SKsignal(0 To cstFilterLength + cstMaximumSignalPoints) As Double
        Dim BitScale As Double = 2 ^ 15
        Dim shSampler As Int16
        Dim shSamplerHalfWay As UInt16   'was short but since we are keeping 1/2ing the length, and the length we are using can be 500, 1/2 of 500 equals more than 256, so switch from short to int.  However we are using to count 
        'array values, can have no sign, so the highest position would be in the last 256 keeping unit 32767.
        Dim shSamplerEnd As UInt16
        Dim shSamplerStart As Int16
        Dim filterLength As UInt16
        Dim shAverage As Double
        Dim shCounter As Int16

        shSamplerHalfWay = cstFilterLength \ 2 'was short but 200/2 = 100
        ' 16649 - 200 = 16449 outputs. This count does not depend on how many samples the shot
        ' actually has.
        shSamplerEnd = cstMaximumSignalPoints - cstFilterLength
        filterLength = cstFilterLength
        ' 100 is the padding length on each side. The variable is reused later as the tap index.
        shCounter = CShort(cstFilterLength / 2)
        'ZERO THE ARRAY VALUES FROM 0 to cstFilterLength \ 2.
        For shSampler = 0 To shCounter - 1
            SKsignal(shSampler) = 0
        Next shSampler
        'AND ZERO THE ARRAY VALUES FROM THE END OF ACTUAL DATA.
        For shSampler = (shCounter + shSamplerEnd) To 2 * shCounter + shSamplerEnd - 1
            SKsignal(shSampler) = 0
        Next shSampler

        'LOAD DATA START AT cstFilterLength \ 2 TO shSamplerEnd
        For shSampler = shCounter To shSamplerEnd + shCounter - 1
            ' Input sample i lands at SKsignal(i + 100). CInt rounds it to a whole number, with
            ' halves going to the even neighbour, and keeps its sign.
            SKsignal(shSampler) = CInt(DataPoints(shSampler - shCounter))
        Next shSampler

        'CALCULATE POINT VALUES STARTING AT 0 TO cstFilterLength \ 2 AND USE
        'THE DATA IS POINTED TO AS A BASELINE.
        shSamplerStart = CShort(shSamplerHalfWay - filterLength \ 2)
        ' Output s sums weights against SKsignal(s) through SKsignal(s + 200), which are input
        ' samples s - 100 to s + 100. Each result is therefore centred on its own sample and needs
        ' no shift afterwards. At s = 0, the first 100 taps fall on padding zeros.
        For shSampler = 0 To shSamplerEnd - 1
            shAverage = 0

            For shCounter = 0 To CShort(filterLength)
                shAverage = shAverage + SKcoeff(shCounter) * SKsignal(shSampler + shSamplerStart + shCounter)
            Next shCounter
            ' Kept as a fraction, unlike the rounded band-pass output.
            LowPassFilteredData(shSampler) = shAverage / BitScale
        Next shSampler

        'SCALE THE VALUES.
        ReScaleValues(ReScaleMax, LowPassFilteredData, shSamplerEnd)
        ' Reached after the 16449 computed outputs are rescaled. Entries of LowPassFilteredData
        ' past that span are never written here.
        Exit Sub

' Resume Next skips the failing statement and continues, so no error reaches the caller.
SKFilterError:
        'ERROR ROUTINE
        Resume Next

    End Sub
    ''' <summary>
    ''' Uses the same 201-tap weights, padding and centred windows as SKFilter. The difference is
    ''' that input magnitudes are taken first, so this routine filters the rectified signal rather
    ''' than the signed one.
    ''' </summary>
    Friend Sub ApplyLowPassFilter(ByVal DataPoints() As Double, ByRef LowPassFilteredData() As Double, ByVal ReScaleMax As Double)
        'if an error occurs, forget it
        On Error GoTo SKFilterError

        ' Same weights as SKFilter's table, held in a separate Static array.
        Static SKcoeff() As Double = {
            8, 8, 8, 8, 7, 6, 5, 3, 1, -1,
            -4, -6, -9, -11, -14, -16, -17, -18, -18, -17,
            -15, -12, -9, -4, 2, 8, 14, 21, 28, 34,
            39, 42, 45, 45, 43, 39, 32, 23, 12, 0,
            -15, -30, -45, -59, -73, -84, -92, -97, -98, -95,
            -86, -73, -55, -32, -6, 23, 53, 84, 114, 142,
            165, 183, 195, 198, 193, 178, 154, 120, 77, 27,
            -30, -91, -154, -216, -275, -327, -370, -401, -417, -415,
            -394, -352, -288, -201, -93, 35, 183, 346, 523, 709,
            900, 1093, 1281, 1461, 1628, 1778, 1906, 2009, 2085, 2132,
            2147, 2132, 2085, 2009, 1906, 1778, 1628, 1461, 1281, 1093, 900,
            709, 523, 346, 183, 35, -93, -201, -288, -352, -394,
            -415, -417, -401, -370, -327, -275, -216, -154, -91, -30,
            27, 77, 120, 154, 178, 193, 198, 195, 183, 165,
            142, 114, 84, 53, 23, -6, -32, -55, -73, -86,
            -95, -98, -97, -92, -84, -73, -59, -45, -30, -15,
            0, 12, 23, 32, 39, 43, 45, 45, 42, 39,
            34, 28, 21, 14, 8, 2, -4, -9, -12, -15,
            -17, -18, -18, -17, -16, -14, -11, -9, -6, -4,
            -1, 1, 3, 5, 6, 7, 8, 8, 8, 8
        }
        Dim SKsignal(0 To cstFilterLength + cstMaximumSignalPoints) As Double
        Dim BitScale As Double = 2 ^ 15
        Dim shSampler As Int16
        Dim shSamplerHalfWay As UInt16   'was short but since we are keeping 1/2ing the length, and the length we are using can be 500, 1/2 of 500 equals more than 256, so switch from short to int.  However we are using to count 
        'array values, can have no sign, so the highest position would be in the last 256 keeping unit 32767.
        Dim shSamplerEnd As UInt16
        Dim shSamplerStart As Int16
        Dim filterLength As UInt16
        Dim shAverage As Double
        Dim shCounter As Int16

        shSamplerHalfWay = cstFilterLength \ 2 'was short but 200/2 = 100
        shSamplerEnd = cstMaximumSignalPoints - cstFilterLength
        filterLength = cstFilterLength
        shCounter = CShort(cstFilterLength / 2)
        'SET AVERAGE TO ZERO
        shAverage = 0
        'ZERO THE ARRAY VALUES FROM 0 to cstFilterLength \ 2.
        For shSampler = 0 To shCounter - 1
            SKsignal(shSampler) = 0
        Next shSampler
        'AND ZERO THE ARRAY VALUES FROM THE END OF ACTUAL DATA.
        For shSampler = (shCounter + shSamplerEnd) To 2 * shCounter + shSamplerEnd - 1
            SKsignal(shSampler) = 0
        Next shSampler

        'LOAD DATA START AT cstFilterLength \ 2 TO shSamplerEnd
        For shSampler = shCounter To shSamplerEnd + shCounter - 1
            ' Math.Abs is applied before CInt; this is the one step where the routine differs from
            ' SKFilter.
            SKsignal(shSampler) = CInt(Math.Abs(DataPoints(shSampler - shCounter)))
        Next shSampler

        'CALCULATE POINT VALUES STARTING AT 0 TO cstFilterLength \ 2 AND USE
        'THE DATA IS POINTED TO AS A BASELINE.
        shSamplerStart = CShort(shSamplerHalfWay - filterLength \ 2)
        For shSampler = 0 To shSamplerEnd - 1
            shAverage = 0

            For shCounter = 0 To CShort(filterLength)
                shAverage = shAverage + SKcoeff(shCounter) * SKsignal(shSampler + shSamplerStart + shCounter)
            Next shCounter
            LowPassFilteredData(shSampler) = shAverage / BitScale
        Next shSampler

        'SCALE THE VALUES.
        ReScaleValues(ReScaleMax, LowPassFilteredData, shSamplerEnd)
        Exit Sub

' As in SKFilter, a failing statement is skipped and the routine carries on.
SKFilterError:
        'ERROR ROUTINE
        Resume Next

    End Sub


    '---------------------------------------------------------------------------
    '               GET ACOUSTIC SIGNAL
    ' PURPOSE:
    '           Builds the original, start kick, auto-gained, collar filtered,
    '           rolling average and peaks only traces from the data samples,
    '           and marks the start of data and the fluid kick when these
    '           are not yet known.
    ' OUTPUT:   Returns True if processing succesful, else false (with the
    '           error message).
    '---------------------------------------------------------------------------
    Friend Function GetAcousticSignal(ByVal DataSamples() As Int32, ByVal ShotSampleRate As Single, ByRef SignalTrace As structAcousticSignal, ByRef strErrorMessage As String, ByVal pf As dxfrmProgress) As Boolean
        'returns error message

        On Error GoTo ProcessViewGetError
        ' Cleared first so that the caller sees an empty message on success. The return value
        ' stays False unless the end is reached, because the error path only sets the message.
        strErrorMessage = ""

        ' Shared loop index for the sample copy and the loudest-noise search.
        Dim lSampler As Int32 = 0
        Dim CollarMarker As Int16 = 0
        Dim sIndex As Int32 = 0

        'initialize the array we to store the data
        SignalTrace.DataPoints = New Double(cstMaximumSignalPoints) {}
        ' Each New Double(n) {} has upper bound n, so each array gets 16650 zero entries and
        ' replaces whatever the structure held before. The filter calls below depend on these
        ' fixed sizes, because they index up to 16648 whatever the sample count.
        SignalTrace.StartKickFilteredData = New Double(cstMaximumSignalPoints) {}
        SignalTrace.AutoAveragedData = New Double(cstMaximumSignalPoints) {}
        SignalTrace.CollarFilteredData = New Double(cstMaximumSignalPoints) {}
        SignalTrace.PeaksOnlyData = New Double(cstMaximumSignalPoints) {}

        'this is the portion of code that is hit very quickly after a user opens ViewShot.
        'Therefore placing a pop-up message so they know what is going on
        pf.lcProgressMessage.Text = String.Format("Preparing data...examining data samples")
        pf.pbcShowProgress.Position = 0
        ' DoEvents lets the progress form repaint while this long work runs on the UI thread. It
        ' also processes any other queued input, so UI handlers can run between these steps.
        Application.DoEvents()

        'Find the total number of points.
        SignalTrace.TotalDataPoints = DataSamples.Length

        'initiate the data field
        For lSampler = 0 To SignalTrace.TotalDataPoints - 1
            ' Each Int32 sample is widened to Double. More samples than the arrays can hold raises
            ' an index error, and the function then returns False with that error's description.
            SignalTrace.DataPoints(lSampler) = DataSamples(lSampler)
        Next lSampler

        'show updates on progress
        pf.lcProgressMessage.Text = String.Format("Preparing data...re-scaling values")
        pf.Refresh()
        Application.DoEvents()

        'then scale the values - same way as ELNOTIX 7.3
        ReScaleValues(32767, SignalTrace.DataPoints, SignalTrace.TotalDataPoints)

        ' After the rescale above, DataPoints peaks at exactly ±32767; for example, a loudest raw
        ' sample of -4000 becomes -32767. That is also the strip chart's axis limit.
        pf.lcProgressMessage.Text = String.Format("Preparing data...auto-averaging values")
        pf.Refresh()
        Application.DoEvents()

        'set the auto average data points
        Array.Copy(SignalTrace.DataPoints, 0, SignalTrace.AutoAveragedData, 0, SignalTrace.TotalDataPoints)

        'Get and re-scale auto-averaged values.
        AutoGainSignal(32767, SignalTrace.AutoAveragedData, SignalTrace.TotalDataPoints)

        ' The auto-gained copy now feeds both the band-pass stage and the start-kick filter below,
        ' so the auto-gain must run before either of them.
        pf.lcProgressMessage.Text = String.Format("Preparing data...collar filtered values")
        pf.Refresh()
        Application.DoEvents()
        'Find collar filtered values
        ApplyBandPassFilter(SignalTrace.AutoAveragedData, SignalTrace.CollarFilteredData, 32767, "")

        ' The empty ID passed above selects the default 201-tap table and the 200-point window.
        pf.lcProgressMessage.Text = String.Format("Preparing data...rolling averages")
        pf.Refresh()
        Application.DoEvents()
        ' Normalizes the band-pass output in place against the average magnitude of the 99 samples
        ' around each point. This must run before MakePeaksOnlyData, which reads the normalized
        ' trace.
        RollingAverage(32767, SignalTrace.CollarFilteredData, SignalTrace.TotalDataPoints)

        'Find Peaks Only
        pf.lcProgressMessage.Text = String.Format("Preparing peaks only data")
        pf.Refresh()
        Application.DoEvents()

        ' Peaks are taken from the rolling-averaged collar trace, not from the raw or auto-gained
        ' data.
        MakePeaksOnlyData(SignalTrace.CollarFilteredData, SignalTrace.PeaksOnlyData, SignalTrace.TotalDataPoints)

        pf.lcProgressMessage.Text = String.Format("Preparing data...start-kick trace values")
        pf.Refresh()
        Application.DoEvents()
        'Find start kick values
        SKFilter(SignalTrace.AutoAveragedData, SignalTrace.StartKickFilteredData, 32767)

        ' Detection runs only when DataStart, FluidKick and both collar spacing fields are all
        ' zero. If any one of them holds a value, the loaded start and kick are kept as given.
        If SignalTrace.DataStart = 0 And SignalTrace.FluidKick = 0 And SignalTrace.StartTenCollarSpacing = 0 And SignalTrace.EndTenCollarSpacing = 0 Then
            'the kick information is only found when the stored values are all zero.

            pf.lcProgressMessage.Text = String.Format("Preparing data...marking start-of-data and fluid kick")
            pf.Refresh()
            Application.DoEvents()

            'Detecting Start of Data, either at the loudest noise within the start window,
            'or at a fixed location.
            With My.Settings

                ' These settings are read only on this path, so changing them has no effect on
                ' shots whose markers are already set.
                Dim strStartDetectionMethod As String = .StartDetect_DetectionMethod
                Dim sngStartWindow As Double = .StartDetect_StartWindow
                Dim sngStartFixedLocation As Double = .StartDetect_FixedLocation


                Select Case strStartDetectionMethod
                    Case "LOUDESTNOISE"
                        'find the loudest noise within the start window

                        Dim lTotalStartDetectionPoints As Int32 = CInt(sngStartWindow * ShotSampleRate) 'round to the nearest whole number
                        ' Searches signed values rather than magnitudes, so the largest positive
                        ' sample wins. The strict > keeps the earliest of equal peaks, and the
                        ' location stays 0 if nothing beats sample 0.
                        Dim dblLoudestNoise As Double = SignalTrace.DataPoints(0)

                        Dim lLocationOfLoudestNoise As Int32 = 0

                        ' The upper bound is inclusive: a window of 0.5 at a rate of 488.281 gives
                        ' CInt(244.14) = 244, so samples 0 to 244 are checked. A window reaching
                        ' past the arrays' upper bound raises an error, and GetAcousticSignal
                        ' returns False.
                        For lSampler = 0 To lTotalStartDetectionPoints

                            If (SignalTrace.DataPoints(lSampler) > dblLoudestNoise) Then
                                dblLoudestNoise = SignalTrace.DataPoints(lSampler)
                                lLocationOfLoudestNoise = lSampler
                            End If
                        Next

                        SignalTrace.DataStart = lLocationOfLoudestNoise

                    Case "FIXEDLOCATION"
                        ' CInt rounds to the nearest sample; for example, 1.2 at a rate of 488.281
                        ' gives 585.94, which becomes 586.
                        SignalTrace.DataStart = CInt(sngStartFixedLocation * ShotSampleRate)

                    Case Else 'most likely blank
                        SignalTrace.DataStart = 0

                End Select

                'Find start kick data.
                Dim strKickDetectionMethod As String = .KickDetect_DetectionMethod

                Dim sngTimeDelayAfterStartKick As Double
                Dim sngWindowAfterStartKick As Double
                Dim sngDeflectionPct As Double
                Dim blnSearchBackward As Boolean
                Dim strZeroCrossingType As String
                Dim shMultipleInstances As Int16
                Dim sngSignificantPeakPercent As Double
                Dim fLookAheadUponPointFoundPct As Double

                ' Only SKFILTER and AUTOGAINED run a search. Any other method leaves FluidKick at
                ' zero, the value it must have had to enter this branch.
                Select Case strKickDetectionMethod
                    Case "SKFILTER"

                        sngTimeDelayAfterStartKick = .KickDetect_IgnoreAfterStartSK
                        sngWindowAfterStartKick = .KickDetect_BoundaryAfterStartSK

                        sngDeflectionPct = .KickDetect_PercentOfMaxSK
                        blnSearchBackward = .KickDetect_WorkBackwardsSK
                        strZeroCrossingType = .KickDetect_ZeroCrossingTypeSK

                        ' Passes the start-kick trace alongside the raw and auto-gained data. The
                        ' multiple-instance, significant-peak and look-ahead settings are read
                        ' only for AUTOGAINED.
                        SignalTrace.FluidKick = DetermineFluidKickViaSKFilter(SignalTrace.StartKickFilteredData, SignalTrace.DataStart, ShotSampleRate, sngTimeDelayAfterStartKick, sngWindowAfterStartKick, sngDeflectionPct, blnSearchBackward, strZeroCrossingType, SignalTrace.DataPoints, SignalTrace.AutoAveragedData, SignalTrace.TotalDataPoints)

                    Case "AUTOGAINED"

                        sngTimeDelayAfterStartKick = .KickDetect_IgnoreAfterStartAG
                        sngWindowAfterStartKick = .KickDetect_BoundaryAfterStartAG
                        sngDeflectionPct = .KickDetect_PercentofMaxAG
                        blnSearchBackward = .KickDetect_WorkBackwardsAG

                        strZeroCrossingType = .KickDetect_ZeroCrossingTypeAG
                        shMultipleInstances = .KickDetect_MultipleAG
                        sngSignificantPeakPercent = .KickDetect_SignificantPeakPercentAG
                        fLookAheadUponPointFoundPct = .KickDetect_LookAheadAG

                        ' Takes no start-kick trace. The search uses DataPoints and
                        ' AutoAveragedData together with the three extra settings read above.
                        SignalTrace.FluidKick = DetermineFluidKickViaAutogainedData(SignalTrace.DataStart, ShotSampleRate,
                                    sngTimeDelayAfterStartKick, sngWindowAfterStartKick, sngDeflectionPct, blnSearchBackward, strZeroCrossingType, SignalTrace.DataPoints, SignalTrace.AutoAveragedData, SignalTrace.TotalDataPoints, shMultipleInstances, sngSignificantPeakPercent, fLookAheadUponPointFoundPct)

                End Select

            End With
        End If

        ' Reached only when no statement raised an error.
        GetAcousticSignal = True
        Exit Function


ProcessViewGetError:
        ' Err.Description carries the failing step's message. The function result is never
        ' assigned on this path, so the function returns False.
        strErrorMessage = Err.Description
    End Function
    ''' <summary>
    ''' Loads the five traces into chart series 0 to 4 and replaces the chart's titles. Returns
    ''' False if any step raises; for example, a title string that is Nothing fails when its Length
    ''' is read.
    ''' </summary>
    Friend Function PlotFullChart(ByVal thisChart As DravoTec.WinForms.Chart, ByVal SignalTrace As structAcousticSignal, strMainTitle As String, strSubTitle As String, strSubSubTitle As String, ByVal ShotSampleRate As Single) As Boolean

        Dim shAxisPlot As Int32
        Dim lDataLength As Int32

        On Error GoTo PlotFullChartError

        With thisChart

            ' Series order is 0 raw, 1 start-kick, 2 auto-gained, 3 collar-filtered, 4 peaks-only,
            ' and PlotStripChart uses the same order.
            .Data.Series = 5
            lDataLength = SignalTrace.TotalDataPoints
            ' Only the loaded samples are plotted, not the rest of the fixed-size arrays.
            .Data.Points = SignalTrace.TotalDataPoints

            'Plot the five needed traces.
            For shAxisPlot = 0 To lDataLength - 1

                'the x value is the time in seconds of the sample
                .Data.X(0, shAxisPlot) = (shAxisPlot + 1) / ShotSampleRate
                ' X is (index + 1) / rate. Sample 0 therefore plots at one sample period, for
                ' example 1 / 488.281 ≈ 0.00205 s, and sample 487 plots at 488 / 488.281 ≈ 0.9994
                ' s.
                .Data.Y(0, shAxisPlot) = SignalTrace.DataPoints(shAxisPlot)
                .Data.X(1, shAxisPlot) = (shAxisPlot + 1) / ShotSampleRate
                .Data.Y(1, shAxisPlot) = SignalTrace.StartKickFilteredData(shAxisPlot)
                .Data.X(2, shAxisPlot) = (shAxisPlot + 1) / ShotSampleRate
                .Data.Y(2, shAxisPlot) = SignalTrace.AutoAveragedData(shAxisPlot)
                .Data.X(3, shAxisPlot) = (shAxisPlot + 1) / ShotSampleRate
                .Data.Y(3, shAxisPlot) = SignalTrace.CollarFilteredData(shAxisPlot)
                .Data.X(4, shAxisPlot) = (shAxisPlot + 1) / ShotSampleRate
                .Data.Y(4, shAxisPlot) = SignalTrace.PeaksOnlyData(shAxisPlot)

            Next shAxisPlot

            'set the labels and titles
            .Titles.Clear()

            ' A title is added only when its text is non-empty. Passing an empty sub-title
            ' therefore leaves no blank band, and the titles that are present keep their order.
            If (strMainTitle.Length > 0) Then
                Dim MainTitle As New TitleDockable
                MainTitle.Text = strMainTitle                                'The text to display
                .Titles.Add(MainTitle)

                ' Bold is applied after the title joins the collection, deriving the new font from
                ' whatever default font the title was created with.
                MainTitle.Font = New Font(MainTitle.Font, FontStyle.Bold)    'Modified the default style.
                MainTitle.Dock = DockArea.Top                                'Modified the dock area to show.
            End If

            If (strSubTitle.Length > 0) Then
                Dim SubTitle As New TitleDockable
                SubTitle.Text = strSubTitle                                'The text to display
                .Titles.Add(SubTitle)
                SubTitle.Font = New Font(SubTitle.Font, FontStyle.Bold)    'Modified the default style.
                SubTitle.Dock = DockArea.Top                               'Modified the dock area to show.
            End If

            If (strSubSubTitle.Length > 0) Then
                Dim SubSubTitle As New TitleDockable
                SubSubTitle.Text = strSubSubTitle                          'The text to display
                .Titles.Add(SubSubTitle)
                SubSubTitle.Font = New Font(SubSubTitle.Font, FontStyle.Bold)    'Modified the default style.
                SubSubTitle.Dock = DockArea.Top                               'Modified the dock area to show.
            End If

        End With  'thischart


        ' Return True leaves before the error label, so the False path is reached only through On
        ' Error.
        Return True

PlotFullChartError:

        Return False

    End Function

    ''' <summary>
    ''' Same series and titles as PlotFullChart, plus a scrolled X view and a Y axis fixed to ±32767
    ''' instead of fitted to the data.
    ''' </summary>
    Friend Function PlotStripChart(ByVal thisChart As DravoTec.WinForms.Chart, ByVal SignalTrace As structAcousticSignal, strMainTitle As String, strSubTitle As String, strSubSubTitle As String, ByVal ShotSampleRate As Single) As Boolean
        Dim shAxisPlot As Int32
        Dim lDataLength As Int32

        On Error GoTo PlotStripChartError

        With thisChart
            .Data.Series = 5
            lDataLength = SignalTrace.TotalDataPoints

            .Data.Points = SignalTrace.TotalDataPoints

            'setup the scroll by 1.5 seconds
            .AxisX.AutoScroll = True
            ' X values are in seconds because each one is (index + 1) / rate. At a rate of
            ' 488.281, the first view covers roughly the first 732 samples.
            .AxisX.SetScrollView(0, 1.5)


            'Plot the five needed traces.
            For shAxisPlot = 0 To lDataLength - 1
                .Data.X(0, shAxisPlot) = (shAxisPlot + 1) / ShotSampleRate
                .Data.Y(0, shAxisPlot) = SignalTrace.DataPoints(shAxisPlot)
                .Data.X(1, shAxisPlot) = (shAxisPlot + 1) / ShotSampleRate
                .Data.Y(1, shAxisPlot) = SignalTrace.StartKickFilteredData(shAxisPlot)
                .Data.X(2, shAxisPlot) = (shAxisPlot + 1) / ShotSampleRate
                .Data.Y(2, shAxisPlot) = SignalTrace.AutoAveragedData(shAxisPlot)
                .Data.X(3, shAxisPlot) = (shAxisPlot + 1) / ShotSampleRate
                .Data.Y(3, shAxisPlot) = SignalTrace.CollarFilteredData(shAxisPlot)
                .Data.X(4, shAxisPlot) = (shAxisPlot + 1) / ShotSampleRate
                .Data.Y(4, shAxisPlot) = SignalTrace.PeaksOnlyData(shAxisPlot)

            Next shAxisPlot

            'set the labels and titles
            .Titles.Clear()

            If (strMainTitle.Length > 0) Then
                Dim MainTitle As New TitleDockable
                MainTitle.Text = strMainTitle                                'The text to display
                .Titles.Add(MainTitle)

                MainTitle.Font = New Font(MainTitle.Font, FontStyle.Bold)    'Modified the default style.
                MainTitle.Dock = DockArea.Top                                'Modified the dock area to show.
            End If

            If (strSubTitle.Length > 0) Then
                Dim SubTitle As New TitleDockable
                SubTitle.Text = strSubTitle                                'The text to display
                .Titles.Add(SubTitle)
                SubTitle.Font = New Font(SubTitle.Font, FontStyle.Bold)    'Modified the default style.
                SubTitle.Dock = DockArea.Top                               'Modified the dock area to show.
            End If

            If (strSubSubTitle.Length > 0) Then
                Dim SubSubTitle As New TitleDockable
                SubSubTitle.Text = strSubSubTitle                          'The text to display
                .Titles.Add(SubSubTitle)
                SubSubTitle.Font = New Font(SubSubTitle.Font, FontStyle.Bold)    'Modified the default style.
                SubSubTitle.Dock = DockArea.Top                               'Modified the dock area to show.
            End If

            ' The fixed ±32767 range matches the rescale target used throughout GetAcousticSignal,
            ' so each trace's largest peak reaches the edge of the axis.
            .AxisY.Min = -1 * (2 ^ 15 - 1) 'excludes 32768 since we start at 0
            .AxisY.Max = CInt(2 ^ 15 - 1)

        End With 'thischart

            Return True

PlotStripChartError:

            Return False

    End Function

    ''' <summary>
    ''' Divides each sample by the mean magnitude of the 99 samples centred on it and multiplies by
    ''' 32. It keeps a ring of magnitudes and a running sum, and mirrors the window at both ends.
    ''' The result is then rescaled to ReScaleMax over TotalDataPoints.
    ''' </summary>
    Friend Sub RollingAverage(ByVal ReScaleMax As Double, ByRef AveragedData() As Double, ByVal TotalDataPoints As Int32)
        'this code smooths the data points as in averaging them out instead of being so erractic along the y axis

        On Error GoTo RollingAverageError

        ' Ring of 99 window magnitudes at slots 0 to 98; slot 99 is never touched. Static only
        ' keeps the storage, because the setup below rewrites all 99 used slots before any of them
        ' is read.
        Static mlRollingAverage(0 To cstAveragePoints) As Int64

        ' lSamplerView is the ring slot to replace next, lSamplerData is the next input index to
        ' enter the window, and lArrayCount is the next index to write.
        Dim lSamplerView As Int32
        Dim lSamplerData As Int32
        Dim lArrayCount As Int32
        Dim lLoopCount As Int32
        ' Exact integer total of the 99 magnitudes currently in the ring.
        Dim llRollingAverageSum As Int64
        Dim llDataPoint As Int64

        'copied from ELNOTIX7.3

        lSamplerData = 0
        ' Sample 0 fills slot 0 as the centre of the first window and is counted once in the sum.
        mlRollingAverage(0) = CLng(AveragedData(lSamplerData))
        lSamplerData = lSamplerData + 1
        llRollingAverageSum = mlRollingAverage(0)
        ' Runs 1 To 49. Samples 1 to 49 are each stored in slot v and slot 99 - v and added twice,
        ' standing in for the 49 samples before sample 0. When the loop ends, v = 50, the slot
        ' holding sample 49's mirror. That slot is the oldest member and is the first to be
        ' replaced.
        For lSamplerView = 1 To cstAveragePoints \ 2
            'rolling average of abs(audio)
            mlRollingAverage(cstAveragePoints - lSamplerView) = CLng(Math.Abs(AveragedData(lSamplerData)))
            lSamplerData = lSamplerData + 1

            mlRollingAverage(lSamplerView) = mlRollingAverage(cstAveragePoints - lSamplerView)
            llRollingAverageSum = llRollingAverageSum + mlRollingAverage(lSamplerView) * 2
        Next lSamplerView

        lArrayCount = 0
        ' Main pass of TotalDataPoints - 50 steps. Each step writes the gained value at
        ' lArrayCount, then slides the window one sample: the oldest magnitude is dropped from the
        ' sum, the magnitude at lSamplerData is stored over it and added. Reads run 50 ahead of
        ' writes, so writing in place does not feed gained values into the window during this
        ' pass.
        For lLoopCount = TotalDataPoints - 1 - cstAveragePoints \ 2 To 1 Step -1
            llDataPoint = CLng(AveragedData(lArrayCount))

            ' Floor: a window sum under 800, meaning a mean magnitude below about 8.1, is treated
            ' as 800 so near-silent stretches are not blown up. For example, a sum of 400 with
            ' sample 10 gives 10 × 99 × 32 / 800 = 39.6, stored as 40.
            If (llRollingAverageSum < 800) Then
                llDataPoint = CLng(llDataPoint * CLng(cstAveragePoints) * 32 / 800)
            Else
                ' For example, a window mean of 100 gives a sum of 9900, and a sample of 50
                ' becomes 50 × 3168 / 9900 = 16. A sample equal to the local mean always maps to
                ' 32.
                llDataPoint = CLng(llDataPoint * CLng(cstAveragePoints) * 32 / llRollingAverageSum)
            End If
            AveragedData(lArrayCount) = llDataPoint
            lArrayCount = lArrayCount + 1
            llRollingAverageSum = llRollingAverageSum - mlRollingAverage(lSamplerView)
            mlRollingAverage(lSamplerView) = CLng(Math.Abs(AveragedData(lSamplerData)))
            lSamplerData = lSamplerData + 1
            llRollingAverageSum = llRollingAverageSum + mlRollingAverage(lSamplerView)
            ' Wraps modulo 99, so the replaced slot cycles 0 to 98 and the oldest sample is always
            ' the next one dropped.
            lSamplerView = (lSamplerView + 1) Mod cstAveragePoints
        Next lLoopCount

        ' Tail pass covering the last 50 outputs. The window is fed by stepping lSamplerData back
        ' from the final sample, mirroring the end the way the setup mirrored the start. Together
        ' the two passes write every index from 0 to TotalDataPoints - 1 exactly once.
        For lLoopCount = cstAveragePoints \ 2 + 1 To 1 Step -1
            llDataPoint = CLng(AveragedData(lArrayCount))
            If (llRollingAverageSum < 800) Then
                llDataPoint = CLng(llDataPoint * CLng(cstAveragePoints) * 32 / 800)
            Else
                llDataPoint = CLng(llDataPoint * CLng(cstAveragePoints) * 32 / llRollingAverageSum)
            End If
            AveragedData(lArrayCount) = llDataPoint
            lArrayCount = lArrayCount + 1
            llRollingAverageSum = llRollingAverageSum - mlRollingAverage(lSamplerView)
            ' The decrement comes before the read: lSamplerData ended the main pass at
            ' TotalDataPoints, so the first mirrored read is the last sample.
            lSamplerData = lSamplerData - 1
            mlRollingAverage(lSamplerView) = CLng(Math.Abs(AveragedData(lSamplerData)))
            llRollingAverageSum = llRollingAverageSum + mlRollingAverage(lSamplerView)
            lSamplerView = (lSamplerView + 1) Mod cstAveragePoints
        Next lLoopCount

        ' Sets the largest gained magnitude to ReScaleMax. Called with 32767, this gives the trace
        ' the same range as the others.
        ReScaleValues(ReScaleMax, AveragedData, TotalDataPoints)

        Exit Sub

' Error 6 is Overflow, and execution resumes after the failing statement. Any other error ends the
' routine silently, leaving the data processed only up to that point.
RollingAverageError:
        'error routine
        If Err.Number = 6 Then
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Applies a linear gain ramp that brings the strongest second-half peak to the height of the
    ''' strongest first-half peak. It then removes the local 200-sample mean from each interior
    ''' sample and rescales the result to ReScaleMax.
    ''' </summary>
    Friend Sub AutoGainSignal(ByVal ReScaleMax As Double, ByRef AveragedData() As Double, ByVal TotalDataPoints As Int32)
        On Error GoTo AutoGainSignalError

        'find the max bottom half and top half

        Dim shBottomHalfMax As Double = 0
        Dim shBottomHalfMaxPosition As Int32 = 0
        Dim shTopHalfMax As Double = 0
        Dim shTopHalfMaxPosition As Int32 = 0
        Dim dblPeakDifference As Double = 0

        ' The halves split at TotalDataPoints \ 2; for example, with 10001 samples, indices 0 to
        ' 4999 are the first half and 5000 to 10000 the second. The strict > keeps the earliest
        ' index among equal magnitudes.
        For i As Int32 = 0 To TotalDataPoints - 1

            Select Case i
                Case Is < TotalDataPoints \ 2 'first half (smaller)
                    If Math.Abs(AveragedData(i)) > shBottomHalfMax Then
                        shBottomHalfMax = Math.Abs(AveragedData(i))
                        shBottomHalfMaxPosition = i
                    End If
                Case Else
                    If Math.Abs(AveragedData(i)) > shTopHalfMax Then
                        shTopHalfMax = Math.Abs(AveragedData(i))
                        shTopHalfMaxPosition = i

                    End If
            End Select


        Next


        ' Both halves need a non-zero peak, and the two peaks must differ. Every first-half index
        ' is below every second-half index, so the position test holds whenever both peaks were
        ' found.
        If (shBottomHalfMax > 0 And shTopHalfMax > 0 And shBottomHalfMax <> shTopHalfMax And shTopHalfMaxPosition > shBottomHalfMaxPosition) Then
            ' The slope per sample is chosen so the gain reaches B / T exactly at the second peak.
            ' For example, B = 20000 at 1000 and T = 5000 at 9000 give (4 - 1) / 8000 = 0.000375.
            ' At 9000 the gain is then 1 + 8000 × 0.000375 = 4, which lifts 5000 to 20000.
            dblPeakDifference = ((shBottomHalfMax / shTopHalfMax) - 1) / (shTopHalfMaxPosition - shBottomHalfMaxPosition)

            ' Gain changes linearly with distance after the first peak. It grows when B > T and
            ' shrinks when T > B makes the slope negative. The first peak itself keeps gain 1.
            For i As Int32 = (shBottomHalfMaxPosition + 1) To TotalDataPoints - 1
                AveragedData(i) = AveragedData(i) * (1 + ((i - shBottomHalfMaxPosition) * dblPeakDifference))
            Next

            ' The same slope extends backwards from the first peak. In the example above, sample 0
            ' gets a gain of 1 - 1000 × 0.000375 = 0.625.
            For i As Int32 = (shBottomHalfMaxPosition - 1) To 0 Step -1
                AveragedData(i) = AveragedData(i) * (1 - ((shBottomHalfMaxPosition - i) * dblPeakDifference))
            Next


        End If

        'Populating array AVDATA with approximate moving average within 200 points.
        Dim sngTempArray(0 To TotalDataPoints - 1) As Double
        ' Baseline removal: each sample from 100 to TotalDataPoints - 101 loses the mean of the
        ' 100 neighbours on each side, itself excluded. Sums read the gained data, which stays
        ' unchanged until the copy-back, so every mean uses the same input. For example, a flat
        ' stretch at 500 becomes 0.
        Dim dSum As Double = 0
        Dim avg As Double = 0
        Const bTooFar As Int32 = 100
        For shCounter As Int32 = bTooFar To TotalDataPoints - 1 - bTooFar
            dSum = 0
            avg = 0
            For shOffset As Int32 = 1 To bTooFar
                dSum += AveragedData(shCounter + shOffset)
                dSum += AveragedData(shCounter - shOffset)
            Next shOffset

            ' The divisor is 200, the neighbour count, since the centre sample is not part of the
            ' sum.
            avg = dSum / (bTooFar * 2)
            sngTempArray(shCounter) = AveragedData(shCounter) - avg
        Next shCounter

        ' Copies index 100 to TotalDataPoints - 101 back into AveragedData. The first and last 100
        ' samples keep their gained values.
        Array.Copy(sngTempArray, bTooFar, AveragedData, bTooFar, TotalDataPoints - 2 * bTooFar)

        'This ReScale is to available range after autogain.
        ReScaleValues(ReScaleMax, AveragedData, TotalDataPoints)

        Exit Sub

' Overflow (error 6) resumes after the failing statement. Any other error ends the routine without
' rescaling; one example is Array.Copy rejecting the negative length that fewer than 200 samples
' would give.
AutoGainSignalError:
        'error routine
        If Err.Number = 6 Then 'overflow
            Resume Next
        End If

    End Sub

    ''' <summary>
    ''' Builds a spike train. It half-wave rectifies the collar-filtered trace, then walks from peak
    ''' to peak with FindNextPeak, zeroing the samples between consecutive peaks and setting each
    ''' peak to 32767.
    ''' </summary>
    Friend Sub MakePeaksOnlyData(ByVal CFData() As Double, ByRef PeaksData() As Double, ByVal TotalDataPoints As Int32)

        'First, take only the positive values from the collar-filtered dataset
        For shSamplerStart As Int32 = 0 To TotalDataPoints - 1
            ' Negative samples become 0 and positive ones are kept, so only upward excursions can
            ' become peaks.
            PeaksData(shSamplerStart) = Math.Max(0, CFData(shSamplerStart))
        Next


        ' Search limit of TotalDataPoints - 2, passed to FindNextPeak. The walk stops once a
        ' returned index reaches it.
        Dim MAXPOINTS As Int32 = TotalDataPoints - 2
        ' x_prev starts at 0, and clearing begins at x_prev + 1, so sample 0 is never cleared and
        ' keeps its rectified value.
        Dim x_curr As Int32 = 0, x_prev As Int32 = x_curr

        While x_curr < MAXPOINTS
            x_curr = FindNextPeak(PeaksData, x_prev, MAXPOINTS)

            ' Stops when FindNextPeak returns the index it was given; otherwise x_prev would never
            ' advance and the loop would not end.
            If x_curr = x_prev Then Exit While 'Got stuck

            'clear the points between the peaks
            For k As Int32 = x_prev + 1 To x_curr - 1
                PeaksData(k) = 0
            Next k

            ' (2^16) × 0.5 - 1 = 32767, the same ceiling the other traces are scaled to. Samples
            ' after the last peak found keep their rectified values.
            PeaksData(x_curr) = ((2 ^ 16) * 0.5) - 1
            x_prev = x_curr
        End While

    End Sub

    ''' <summary>
    ''' Scales the first numValues entries in place so that the largest magnitude equals ReScaleMax.
    ''' Entries beyond numValues are left untouched.
    ''' </summary>
    Friend Sub ReScaleValues(ByVal ReScaleMax As Double, ByRef ValueSet() As Double, ByVal numValues As Int32)
        Dim shCounter As Int32
        Dim sngMaxValue As Double
        Dim sngRescaleFactor As Double

        ' Starting the maximum at 1 means an all-zero block never divides by zero. If every
        ' magnitude is at most 1, the factor becomes 1 / ReScaleMax and values are multiplied up;
        ' for example, 0.5 with a target of 32767 becomes 16383.5.
        sngMaxValue = 1

        'FIND THE MAXIMUM VALUE IN THE BLOCK.
        For shCounter = 0 To numValues - 1
            If (Math.Abs(ValueSet(shCounter)) > sngMaxValue) Then sngMaxValue = Math.Abs(ValueSet(shCounter))
        Next shCounter

        'NOW SCALE.
        If (ReScaleMax <> 0) Then
            ' For example, a maximum of 500 with a target of 32767 gives a factor of about
            ' 0.015259, so 250 becomes 16383.5 and -500 becomes -32767. Signs are kept, and a
            ' target of 0 skips scaling altogether.
            sngRescaleFactor = sngMaxValue / ReScaleMax
            For shCounter = 0 To numValues - 1
                ValueSet(shCounter) = ValueSet(shCounter) / sngRescaleFactor
            Next shCounter
        End If

    End Sub


    'Displays the shot selected in the grid and saves the analysis values when confirmed.
    Friend Function DisplaySelectedShot(ByRef GridView1 As DevExpress.XtraGrid.Views.Grid.GridView, ByVal StartupForm As dxfrmStartup, ByVal data As DataTable) As System.Windows.Forms.DialogResult
        'returncode will refer to OK or cancel

        Dim ReturnCode As DialogResult = Windows.Forms.DialogResult.Cancel

        ' Continues only for a focused data row when the grid has columns. Otherwise Cancel is
        ' returned without showing anything.
        If GridView1.IsDataRow(GridView1.FocusedRowHandle) And GridView1.Columns.Count > 0 Then
            ' The row handle is kept so the same row can be updated after the modal viewer closes,
            ' and it is checked again with IsDataRow before use.
            Dim rowIndex As Integer = GridView1.FocusedRowHandle
            'Show the Shot Viewer Screen

            Dim sfiThisRecord As New ShotFileInfo_type

            ' The path is the folder label text joined directly to the FILE NAME cell, so any
            ' separator has to be at the end of the label text already.
            sfiThisRecord.FileName = StartupForm.lcCurrentFolderPath.Text & GridView1.GetFocusedRowCellValue(GridView1.Columns.Item("FILE NAME"))


            Dim bytNRT As Byte() = Nothing
            Dim msg As String = ""

            ' Viewing continues only when bytes come back non-empty and msg stays empty. Otherwise
            ' msg is shown in a warning box.
            bytNRT = IsValidFileNRT(sfiThisRecord.FileName, msg)


            If bytNRT IsNot Nothing Then

                If bytNRT.Length > 0 And msg.Length = 0 Then

                    'typical things
                    sfiThisRecord.Created = My.Computer.FileSystem.GetFileInfo(sfiThisRecord.FileName).CreationTime
                    sfiThisRecord.LastModified = My.Computer.FileSystem.GetFileInfo(sfiThisRecord.FileName).LastWriteTime
                    sfiThisRecord.LastAccessed = My.Computer.FileSystem.GetFileInfo(sfiThisRecord.FileName).LastAccessTime
                    sfiThisRecord.FileLength = My.Computer.FileSystem.GetFileInfo(sfiThisRecord.FileName).Length


                    'all of our components up to this point
                    ParseFileBytes(bytNRT, sfiThisRecord, True)

                    'Hide the Main Screen
                    StartupForm.Hide()
                    'Set up progress box
                    Dim pf As New dxfrmProgress

                    pf.lcProgressMessage.Text = "Loading Shot Information..."
                    pf.lcSubMessage.Text = ""
                    ' The progress bar is hidden, so the form shows only the loading message while
                    ' the shot is prepared.
                    pf.pbcShowProgress.Visible = False

                    Application.DoEvents()

                    'This is configured as a "blocking" loading message, so a return is needed.
                    pf.Refresh()

                    ' Shown modeless and owned by the startup form, then refreshed so the message
                    ' paints before the viewer is built.
                    pf.Show(StartupForm)
                    pf.Refresh()
                    Application.DoEvents()


                    ' The same SampleRate / 1000 value is also assigned to ShotSampleRate below.
                    Dim Frm As New dxfrmViewShot(sfiThisRecord.CalliperPoints, CSng(sfiThisRecord.ShotHeader.SampleRate) / 1000)

                    'Load the header information we need to pass through to get the right information
                    With Frm
                        '--------------------
                        .strWellName = String.Format("{0}", sfiThisRecord.ShotHeader.Well.Name)
                        .strUWI = String.Format("{0}", sfiThisRecord.ShotHeader.Well.UWI)
                        .strShotDateTime = String.Format("{0:yyyy-MMM-dd  HH:mm:ss}", sfiThisRecord.ShotHeader.Time.DateTime)
                        ' Thousands separator and one decimal place; for example, 1234.56 is shown
                        ' as 1,234.6 kPag.
                        .strPressure = String.Format("{0:###,##0.0} kPag", sfiThisRecord.Pressure)

                        .strNotes = String.Format("{0}", sfiThisRecord.ShotHeader.DataHeader.Notes)

                        .ShotSampleRate = CSng(sfiThisRecord.ShotHeader.SampleRate) / 1000

                        ' The loaded analysis values go into SignalTrace before the signal is
                        ' processed. GetAcousticSignal detects start and kick again only when
                        ' DataStart, FluidKick and both collar spacing fields are zero, so
                        ' non-zero loaded values are kept.
                        .SignalTrace.DataStart = sfiThisRecord.AnalysisInfo.DataStart
                        .SignalTrace.FluidKick = sfiThisRecord.AnalysisInfo.FluidKick
                        .SignalTrace.ReturnTime = sfiThisRecord.AnalysisInfo.ReturnTime
                        .SignalTrace.StartTenCollarSpacing = sfiThisRecord.AnalysisInfo.StartTenCollarSpacing
                        .SignalTrace.EndTenCollarSpacing = sfiThisRecord.AnalysisInfo.EndTenCollarSpacing

                        .SignalTrace.FixedCalliperCount = sfiThisRecord.AnalysisInfo.FixedCalliperCount
                        .SignalTrace.AcousticVelocityCount = sfiThisRecord.AnalysisInfo.AcousticVelocityCount
                        .SignalTrace.ManuallyEnteredCount = sfiThisRecord.AnalysisInfo.ManuallyEnteredCount
                        .SignalTrace.RollingCalliperCount = sfiThisRecord.AnalysisInfo.RollingCalliperCount

                        .SignalTrace.Pressure = sfiThisRecord.Pressure


                        .SignalTrace.ManuallyEnteredPressure = sfiThisRecord.AnalysisInfo.ManuallyEnteredPressure

                        .SignalTrace.Temperature = sfiThisRecord.Temperature

                        ' Runs while the progress form is still showing; the form is closed only
                        ' afterwards.
                        .DisplayShotSignal(sfiThisRecord.DataSamples, pf, sfiThisRecord.ShotHeader)

                        'add in how zoomed 'sliders'
                        .ztbcZoomFactor.Value = CInt(My.Settings.ViewShot_ZoomFactor)

                        ' The progress form is closed and disposed, and a collection is forced,
                        ' before the modal viewer opens.
                        pf.Close()
                        pf.Dispose()
                        GC.Collect()
                        Application.DoEvents()

                        ' Modal: blocks until the viewer closes, and its result decides whether
                        ' anything is written back.
                        ReturnCode = .ShowDialog


                        'The analysis values are saved to the file when the viewer is closed with OK.
                        If (ReturnCode = DialogResult.OK) Then

                            ' Values are read from the viewer's SignalTrace after it has closed.
                            sfiThisRecord.AnalysisInfo.DataStart = .SignalTrace.DataStart
                            sfiThisRecord.AnalysisInfo.FluidKick = .SignalTrace.FluidKick
                            ' Return time is rounded to 4 decimals and the counts to 3; for
                            ' example, 2.345678 becomes 2.3457.
                            sfiThisRecord.AnalysisInfo.ReturnTime = Math.Round(.SignalTrace.ReturnTime, 4)
                            sfiThisRecord.AnalysisInfo.StartTenCollarSpacing = .SignalTrace.StartTenCollarSpacing
                            sfiThisRecord.AnalysisInfo.EndTenCollarSpacing = .SignalTrace.EndTenCollarSpacing

                            sfiThisRecord.AnalysisInfo.FixedCalliperCount = Math.Round(.SignalTrace.FixedCalliperCount, 3)
                            sfiThisRecord.AnalysisInfo.AcousticVelocityCount = Math.Round(.SignalTrace.AcousticVelocityCount, 3)
                            sfiThisRecord.AnalysisInfo.RollingCalliperCount = Math.Round(.SignalTrace.RollingCalliperCount, 3)


                            If (GridView1.IsDataRow(rowIndex)) Then


                                ' DataColumn.ReadOnly columns reject assignment with an exception.
                                ' The eight analysis columns are therefore unlocked just for these
                                ' writes and locked again straight afterwards.
                                data.Columns("START OF DATA").ReadOnly = False
                                data.Columns("FLUID KICK").ReadOnly = False
                                data.Columns("RETURN TIME (seconds)").ReadOnly = False
                                data.Columns("TEN COLLAR SPACING START").ReadOnly = False
                                data.Columns("TEN COLLAR SPACING END").ReadOnly = False
                                data.Columns("FIXED CALLIPER COUNT").ReadOnly = False
                                data.Columns("ACOUSTIC VELOCITY COUNT").ReadOnly = False
                                data.Columns("ROLLING CALLIPER COUNT").ReadOnly = False

                                Dim row As DataRow = GridView1.GetDataRow(rowIndex)

                                row("START OF DATA") = sfiThisRecord.AnalysisInfo.DataStart
                                row("FLUID KICK") = sfiThisRecord.AnalysisInfo.FluidKick
                                row("RETURN TIME (seconds)") = sfiThisRecord.AnalysisInfo.ReturnTime
                                row("TEN COLLAR SPACING START") = sfiThisRecord.AnalysisInfo.StartTenCollarSpacing
                                row("TEN COLLAR SPACING END") = sfiThisRecord.AnalysisInfo.EndTenCollarSpacing

                                row("FIXED CALLIPER COUNT") = sfiThisRecord.AnalysisInfo.FixedCalliperCount
                                row("ACOUSTIC VELOCITY COUNT") = sfiThisRecord.AnalysisInfo.AcousticVelocityCount
                                row("ROLLING CALLIPER COUNT") = sfiThisRecord.AnalysisInfo.RollingCalliperCount

                                data.Columns("START OF DATA").ReadOnly = True
                                data.Columns("FLUID KICK").ReadOnly = True
                                data.Columns("RETURN TIME (seconds)").ReadOnly = True
                                data.Columns("TEN COLLAR SPACING START").ReadOnly = True
                                data.Columns("TEN COLLAR SPACING END").ReadOnly = True
                                data.Columns("FIXED CALLIPER COUNT").ReadOnly = True
                                data.Columns("ACOUSTIC VELOCITY COUNT").ReadOnly = True
                                data.Columns("ROLLING CALLIPER COUNT").ReadOnly = True

                            End If

                            ' The file is rebuilt from its parsed parts plus the new analysis
                            ' values and overwritten whole, since append is False. The grid row
                            ' was updated before this point, and a failed write only shows a
                            ' message; the function still returns OK.
                            Try
                                bytNRT = CreateBinaryFileBytesNRT(sfiThisRecord.DeviceInfo, sfiThisRecord.Coefficients, sfiThisRecord.ShotHeader, sfiThisRecord.JustShotDataBytes, sfiThisRecord.DataSamples, True, sfiThisRecord.AnalysisInfo, True, sfiThisRecord.CalliperPoints)
                                My.Computer.FileSystem.WriteAllBytes(sfiThisRecord.FileName, bytNRT, False)

                            Catch ex As Exception
                                msg = String.Format("Unable to update file ({0})!", sfiThisRecord.FileName) & vbCrLf & vbCrLf & ex.Message
                                XtraMessageBox.Show(msg, "Update failed!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End Try

                        End If

                    End With

                    ' The viewer is closed and disposed whether it returned OK or not.
                    Frm.Close()
                    Frm.Dispose()
                    GC.Collect()

                    'Show the Main Screen
                    StartupForm.Show()
                    ' The startup form is restored only here. On the read-failure paths below it
                    ' was never hidden.
                    StartupForm.Activate()
                    StartupForm.BringToFront()
                Else 'there was a problem reading the file
                    ' Shows the message set during validation; the viewer is not opened.
                    XtraMessageBox.Show(msg, "View Shot Data - Unable to Display!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else 'also there was a problem reading the file
                'Something went wrong.  Do not let the file be viewed
                XtraMessageBox.Show(msg, "View Shot Data - Unable to Display!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If

        ' Cancel unless the viewer returned OK. A non-data row or an unreadable file also gives
        ' Cancel.
        Return ReturnCode
    End Function

End Module 'modViewSignals
