''' <summary>
''' Holds one curve's samples and display settings. The sweep lists hold the indices where the x
''' direction turns, and they match the data only after CalcDataProperties has run on it.
''' </summary>
Public Class curve
    Public title As String
    Public datafile As String
    Public LastWriteTime As DateTime
    Public xcolumn As Integer
    Public ycolumn As Integer
    Public data() As DblPoint
    Public samples As Integer
    Public xrange As range
    Public yrange As range
    Public posxrange As range
    Public posyrange As range
    Public linewidth As Integer
    Public linecolorno As Integer
    Public markercolorno As Integer
    Public marksize As Integer
    Public marktype As marktypes
    Public markfreq As markfrequencies
    Public transpmarker As Boolean
    Public connect As connectstyles
    Public linestyle As linestyles
    Public clip As clipstyles
    Public smoothing As Boolean
    Public backtrace As Boolean
    Public forwardtrace As Boolean
    Public verticaltrace As Boolean
    Public visible As Boolean
    Public inLegend As Boolean
    Public posSweepStartIdx As System.Collections.Generic.List(Of Integer)
    Public negSweepStartIdx As System.Collections.Generic.List(Of Integer)
    Public digiThreshold As Double
    Public digiDisplayType As Integer
    Public digiYindex As Integer
    Public digiYhighPix As Integer
    Public digiYlowPix As Integer
    Public digiBinaryDigits As Integer
    Public digiDecimalDigits As Integer
    Public digiHexDigits As Integer

#Region " Constructor "
    Public Sub New()
        'curve properties
        smoothing = False
        backtrace = False
        forwardtrace = True
        verticaltrace = True
        visible = True
        inLegend = True
        posSweepStartIdx = New System.Collections.Generic.List(Of Integer)
        negSweepStartIdx = New System.Collections.Generic.List(Of Integer)
        digiThreshold = 0.5
        digiDisplayType = 0
        ' Gives data a zero-length array instead of Nothing, so data.Length can be read before any
        ' samples are loaded. samples stays 0.
        Array.Resize(data, 0)
        title = ""
        datafile = ""
    End Sub
#End Region

    ''' <summary>
    ''' Returns n for a sample in the nth forward sweep and -n for one in the nth backward sweep. It
    ''' returns 0 for an index outside 0..samples-1 or a curve without sweeps. Both loops stop at
    ''' the first start beyond idx, which relies on the ascending order FindSweeps produces.
    ''' </summary>
    Public Function SweepNumber(idx As Integer) As Integer
        Dim deltas As Integer
        If idx < 0 Or idx > samples - 1 Then Return 0
        Dim negativeArrSearch As Integer = -1
        ' A turning sample ends one sweep and starts the next. Forward starts count with <=,
        ' backward starts only with <, so a turn from a forward to a backward sweep belongs to the
        ' forward one. Example: x = 0,1,2,1,0 gives forward starts {0} and backward starts {2}.
        ' Samples 0..2 return 1, samples 3 and 4 return -1.
        For deltas = 0 To posSweepStartIdx.Count - 1
            If posSweepStartIdx.Item(deltas) > idx Then Exit For
            negativeArrSearch = deltas
        Next
        Dim positiveArrSearch As Integer = -1
        For deltas = 0 To negSweepStartIdx.Count - 1
            ' The idx = 0 case lets a curve that starts with a backward sweep put sample 0 into
            ' sweep -1, since a start of 0 is never < 0.
            If Not (negSweepStartIdx.Item(deltas) < idx Or (idx = 0 And negSweepStartIdx.Item(deltas) = idx)) Then Exit For
            positiveArrSearch = deltas
        Next

        If negativeArrSearch < 0 And positiveArrSearch < 0 Then Return 0
        If negativeArrSearch < 0 Then Return -positiveArrSearch - 1
        If positiveArrSearch < 0 Then Return negativeArrSearch + 1

        ' When both kinds of start apply, the sweep that started later holds idx. The two lists
        ' never share an index, because each turn is added to only one of them.
        If posSweepStartIdx.Item(negativeArrSearch) > negSweepStartIdx.Item(positiveArrSearch) Then
            Return negativeArrSearch + 1
        Else
            Return -positiveArrSearch - 1
        End If

    End Function

    ''' <summary>
    ''' Sweep of the segment from idx1 to idx2. idx2 must equal idx1 or idx1 + 1, otherwise the
    ''' result is 0. When the samples lie in different sweeps the smaller number wins: in the
    ''' example above, samples 2 and 3 give Min(1, -1) = -1.
    ''' </summary>
    Public Function SweepNumber(idx1 As Integer, idx2 As Integer) As Integer

        If (idx2 <> idx1 + 1 And idx2 <> idx1) Or idx1 < 0 Or idx2 > samples - 1 Then Return 0
        Dim n1 As Integer = SweepNumber(idx1)
        If idx1 = idx2 Then Return n1
        Dim n2 As Integer = SweepNumber(idx2)
        If n1 = n2 Then Return n1
        Return Math.Min(n1, n2)
    End Function

    ''' <summary>
    ''' Sweep n &gt; 0 starts at posSweepStartIdx(n - 1) and stops at the first backward start after
    ''' it. Sweep -n works the same way with the lists swapped. A stop index is also the next
    ''' sweep's start, and the last sweep stops at samples - 1. Both outputs are -1 for sweep 0 or
    ''' for a sweep that does not exist.
    ''' </summary>
    Public Sub SweepIndexRange(sweepNo As Integer, ByRef idxStart As Integer, ByRef idxStop As Integer)
        'for a given sweep number (which is a signed interger), 
        'it returns the start and stop indices of that sweep
        Dim deltas As Integer
        If sweepNo = 0 Then
            idxStart = -1
            idxStop = -1
            Exit Sub
        End If
        If sweepNo > 0 Then
            If posSweepStartIdx.Count < sweepNo Then
                idxStart = -1
                idxStop = -1
                Exit Sub
            End If
            idxStart = posSweepStartIdx.Item(sweepNo - 1)
            ' The search can begin at the same list position because forward and backward sweeps
            ' alternate. A backward sweep that came first is passed over by the > test. For x =
            ' 0,1,2,1,0, sweep 1 is 0..2 and sweep -1 is 2..4.
            For deltas = sweepNo - 1 To negSweepStartIdx.Count - 1
                If negSweepStartIdx.Item(deltas) > idxStart Then
                    idxStop = negSweepStartIdx.Item(deltas)
                    Exit Sub
                End If
            Next
        Else
            If negSweepStartIdx.Count < Math.Abs(sweepNo) Then
                idxStart = -1
                idxStop = -1
                Exit Sub
            End If
            idxStart = negSweepStartIdx.Item(Math.Abs(sweepNo) - 1)
            For deltas = Math.Abs(sweepNo) - 1 To posSweepStartIdx.Count - 1
                If posSweepStartIdx.Item(deltas) > idxStart Then
                    idxStop = posSweepStartIdx.Item(deltas)
                    Exit Sub
                End If
            Next
        End If
        idxStop = samples - 1
    End Sub

    ''' <summary>
    ''' Recomputes ranges, digit counts and sweep lists. Run it after data or samples change.
    ''' </summary>
    Public Sub CalcDataProperties()
        FindDataExtremes
        FindSweeps
    End Sub

    Private Sub FindDataExtremes()
        'this sub finds the following data properties:
        '   xrange: defined by min and max of x property of all samples
        '   yrange: defined by min and max of y property of all samples
        '   posxrange: defined by min and max of x property of all samples with x>0
        '   posyrange: defined by min and max of y property of all samples with y>0
        'if for some reason (e.g. all x are negative numbers), the corresponding pos range can't be established
        'it gets set to min 2.0 and max 1.0
        Dim smpl As DblPoint
        Dim I As Integer

        ' An empty array returns here with all ranges and digit counts unchanged.
        If data.Length < 1 Then Exit Sub

        xrange.min = data(0).x
        xrange.max = data(0).x
        yrange.min = data(0).y
        yrange.max = data(0).y
        Dim xpositivefnd As Boolean = False
        Dim ypositivefnd As Boolean = False
        ' Only the first samples entries are scanned, so samples must not exceed data.Length.
        For I = 0 To samples - 1
            smpl = data(I)
            xrange.min = Math.Min(xrange.min, smpl.x)
            xrange.max = Math.Max(xrange.max, smpl.x)
            yrange.min = Math.Min(yrange.min, smpl.y)
            yrange.max = Math.Max(yrange.max, smpl.y)
            If smpl.x > 0.0 Then
                If xpositivefnd Then
                    posxrange.min = Math.Min(posxrange.min, smpl.x)
                    posxrange.max = Math.Max(posxrange.max, smpl.x)
                Else
                    posxrange.min = smpl.x
                    posxrange.max = smpl.x
                    xpositivefnd = True
                End If
            End If
            If smpl.y > 0.0 Then
                If ypositivefnd Then
                    posyrange.min = Math.Min(posyrange.min, smpl.y)
                    posyrange.max = Math.Max(posyrange.max, smpl.y)
                Else
                    posyrange.min = smpl.y
                    posyrange.max = smpl.y
                    ypositivefnd = True
                End If
            End If
        Next
        ' A min of 2 above a max of 1 marks a positive range without samples. Users of the range
        ' can detect it by min > max.
        If xpositivefnd = False Then
            posxrange.min = 2.0
            posxrange.max = 1.0
        End If
        If ypositivefnd = False Then
            posyrange.min = 2.0
            posyrange.max = 1.0
        End If
        Try
            ' Digit counts come from the rounded y maximum: 200 gives "11001000" (8 binary
            ' digits), 3 decimal digits and "c8" (2 hex digits). A negative maximum gives 64
            ' binary and 16 hex digits, because Convert.ToString writes negatives in two's
            ' complement for those bases. A maximum that CLng cannot convert (NaN or beyond the
            ' Long range) throws, and the empty Catch then keeps the previous counts.
            Dim Strg As String = Convert.ToString(CLng(yrange.max), 2)
            digiBinaryDigits = Strg.Length 'we calculate the number of digits necessary to be equal to
            'the number of bits neccessary to represent this number as integer
            'this is necessary so that we never display digi numbers using numbers of more  digits (for a given # of digits of the max value)
            'than the total numbers of digits occuring in plot
            Strg = Convert.ToString(CLng(yrange.max), 10)
            digiDecimalDigits = Strg.Length

            Strg = Convert.ToString(CLng(yrange.max), 16)
            digiHexDigits = Strg.Length
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' digiDisplayType 0, 1 and 3 show decimal, 2 shows binary, and anything else shows hex. Type 0
    ''' never gets the "d" suffix, even with forceShowBase. PadLeft only adds zeros, so a longer
    ''' value is never cut.
    ''' </summary>
    Friend Function ConvertDigtialValueToString(value As Long, forceShowBase As Boolean) As String
        Dim Strg As String
        Dim trailingZeros As Integer
        Select Case digiDisplayType
            Case 0, 1, 3 'decimal
                Strg = Convert.ToString(value, 10)
                If Options.ckbDigiShowLeadingZeros.Checked Then Strg = Strg.PadLeft(digiDecimalDigits, "0"c)
                If (Options.ckbDigiShowBase.Checked Or forceShowBase) And digiDisplayType > 0 Then Strg &= "d"
            Case 2 'binary
                trailingZeros = Math.Sign(value)
                ' Binary and hex convert the magnitude and add the minus sign last, after padding
                ' and suffix, so negatives never appear in two's complement. For example, -5 with
                ' 4 binary digits and the base shown gives "-0101b". Long.MinValue makes Math.Abs
                ' throw an OverflowException.
                Strg = Convert.ToString(Math.Abs(CLng(value)), 2)
                If Options.ckbDigiShowLeadingZeros.Checked Then Strg = Strg.PadLeft(digiBinaryDigits, "0"c)
                If Options.ckbDigiShowBase.Checked Or forceShowBase Then Strg &= "b"
                If (trailingZeros) < 0 Then Strg = "-" & Strg
            Case Else 'hex
                trailingZeros = Math.Sign(value)
                Strg = Convert.ToString(Math.Abs(CLng(value)), 16)
                Strg = Strg.ToUpper
                If Options.ckbDigiShowLeadingZeros.Checked Then Strg = Strg.PadLeft(digiHexDigits, "0"c)
                If Options.ckbDigiShowBase.Checked Or forceShowBase Then Strg &= "h"
                If (trailingZeros) < 0 Then Strg = "-" & Strg
        End Select
        Return Strg
    End Function

    Private Sub FindSweeps()
        'this sub fills the sweep start lists of the curve with one entry per each time the direction of the x-vals changes
        posSweepStartIdx.Clear()
        negSweepStartIdx.Clear()
        Dim sweepDir As Integer = 0 '0: unassigned, 1: forward, -1: backwards
        Dim i As Integer
        ' A step with equal x counts as forward. The first step always opens a sweep, because
        ' sweepDir starts at 0. Each start is the turning sample, the index before the first step
        ' in the new direction, so both lists come out ascending. Fewer than two samples leave
        ' both lists empty.
        For i = 1 To samples - 1
            Dim curSweepDir As Integer
            If data(i).x >= data(i - 1).x Then
                curSweepDir = 1
            Else
                curSweepDir = -1
            End If
            If sweepDir <> curSweepDir Then
                If curSweepDir = 1 Then 'time to switch sweep direction
                    posSweepStartIdx.Add(i - 1)
                Else
                    negSweepStartIdx.Add(i - 1)
                End If
                sweepDir = curSweepDir
            End If
        Next
    End Sub


    Public Function YofX(xg As Double) As Double
        'for a given xg value, it returns the coresponding y values, using a linear interpolation
        'if xg is out of range YofX will have the value of a neighboring sample.
        'Note: y has to be MONOTONIC for YofX to make any sense
        Dim s1 As DblPoint, s2 As DblPoint, x1 As Double, x2 As Double, y1 As Double, y2 As Double, y As Double

        ' Searches only the first forward sweep, through neighborSamples.
        neighborSamples(xg, s1, s2)
        x1 = s1.x
        y1 = s1.y
        x2 = s2.x
        y2 = s2.y
        ' Equal x values, including s1 and s2 being the same sample, return y1 instead of dividing
        ' by zero. Otherwise s1 (1, 10), s2 (3, 20) and xg 2 give 15.
        If x2 = x1 Then
            y = y1
        Else
            y = y1 + (y2 - y1) * (xg - x1) / (x2 - x1)
        End If
        Return y
    End Function


    Public Sub neighborSampleIndices(ByVal xg As Double,
                                     ByVal sweepNo As Integer,
                                     ByRef idx1 As Integer,
                                     ByRef idx2 As Integer)
        'given the X-value of the target X-value of a  neighborSampleIndices it returns the two samples (indices) just left and right
        'that have x values neighbouring (lower and heigher) than the target Xit
        'There are four special cases. 
        '(1) X0 is left of the start of sweepNo. In this case idx1=idx2=the first index of the sweep;
        '(2) x0 is right of the end of the sweepNo. In this case idx1=idx2=the last index of the sweep;
        '(3) x0 matches the x-value of a sample. In this case idx1=idx2=the index of that sample;
        '(4) no sample of sweppNo with Exactly that X can be found. In this case idx1 = the last idx of samples with X<xg
        'and idx2 = idx1+1
        Dim i As Integer, sweepStartIdx As Integer, sweepStopIdx As Integer

        ' sweepNo must name an existing sweep. Otherwise both indices are -1 and data(-1) throws
        ' an IndexOutOfRangeException.
        SweepIndexRange(sweepNo, sweepStartIdx, sweepStopIdx)

        'special cases (1) and (2)
        If (sweepNo > 0 And xg <= data(sweepStartIdx).x) Or (sweepNo < 0 And xg >= data(sweepStartIdx).x) Then 'left of the first sample in the array
            idx1 = sweepStartIdx
            idx2 = sweepStartIdx
            Exit Sub
        End If
        If (sweepNo > 0 And xg >= data(sweepStopIdx).x) Or (sweepNo < 0 And xg <= data(sweepStopIdx).x) Then 'right of the last sample in the array
            idx1 = sweepStopIdx
            idx2 = sweepStopIdx
            Exit Sub
        End If

        'general case, special case 4 and 3
        For i = sweepStartIdx To sweepStopIdx - 1
            If data(i).x = xg Then 'special case3: we found the exact sample
                idx1 = i
                idx2 = i
                Exit Sub
            End If
            ' Xor is true when xg lies between the two x values, whichever way the sweep runs. An
            ' exact match at sweepStopIdx never reaches the loop, because the end test above
            ' catches it.
            If (data(i).x > xg) Xor (data(i + 1).x > xg) Then 'general case
                idx1 = i
                idx2 = i + 1
                Exit Sub
            End If
        Next
        ' I got outta the loop and I didn't return. This means special case(4)
        idx1 = sweepStopIdx
        idx2 = sweepStopIdx

    End Sub

    Public Sub neighborSamples(ByVal xg As Double,
                               ByRef s1 As DblPoint,
                               ByRef s2 As DblPoint)
        'given the X-value of the target X-value of a  neighborSampleIndices it returns the two samples just left and right
        'that have x values neighbouring (lower and heigher) than the target Xit
        'There are four special cases. 
        '(1) X0 is left of the left end of the plot. In this case s1 and s2 are the same and equal to the first sample
        '(2) x0 is right of the right end of the plot. In this case s1 and s2 are the same and equal to the last sample
        '(3) x0 matches the x-value of a sample. In this case s1 and s2 are the same and equal to that sample's values
        '(4) no sample with Exactly that X can be found. In this case s1 is the last sample with a lower x then xg
        'and and s2 is the sample next to to s1
        Dim idx1 As Integer, idx2 As Integer
        ' Always uses sweep 1, the first forward sweep. A curve without a forward sweep makes this
        ' throw.
        neighborSampleIndices(xg, 1, idx1, idx2)
        s1.x = data(idx1).x
        s1.y = data(idx1).y
        s2.x = data(idx2).x
        s2.y = data(idx2).y
    End Sub

    'search the nearest peak left of x1
    Private Function xFirstPeakLeft(ByVal x1 As Double, tdmin As Double, UsetdMin As Boolean) As Double
        ' A peak is a sample strictly higher than both neighbours, so flat tops and the first and
        ' last samples never count. The whole curve is scanned regardless of sweeps, and a peak
        ' exactly at x1 is excluded. With fewer than three samples or no qualifying peak, x1
        ' itself is returned. tdmin applies only when UsetdMin is set.
        Dim I As Integer, xFndPeak As Double, fndFirstPeak As Boolean

        'now scan all peaks to the left of x1 and find the one closest to x1
        fndFirstPeak = False
        For I = 1 To samples - 2
            If data(I).y > data(I - 1).y And data(I).y > data(I + 1).y And (UsetdMin = False Or data(I).y >= tdmin) Then 'this is a peak
                If data(I).x < x1 Then
                    If fndFirstPeak Then
                        xFndPeak = Math.Max(xFndPeak, data(I).x)
                    Else
                        fndFirstPeak = True
                        xFndPeak = data(I).x
                    End If
                End If
            End If
        Next
        If fndFirstPeak Then
            Return xFndPeak
        Else
            Return x1
        End If
    End Function

    'search the nearest peak right of x1
    Private Function xFirstPeakRight(ByVal x1 As Double, tdmin As Double, UsetdMin As Boolean) As Double
        ' Same peak test as xFirstPeakLeft. Returns the smallest peak x strictly above x1, or x1
        ' when there is none.
        Dim I As Integer, xFndPeak As Double, fndFirstPeak As Boolean

        'now scan all peaks to the right of x1 and find the one closest to x1
        fndFirstPeak = False
        For I = 1 To samples - 2
            If data(I).y > data(I - 1).y And data(I).y > data(I + 1).y And (UsetdMin = False Or data(I).y >= tdmin) Then 'this is a peak
                If data(I).x > x1 Then
                    If fndFirstPeak Then
                        xFndPeak = Math.Min(xFndPeak, data(I).x)
                    Else
                        fndFirstPeak = True
                        xFndPeak = data(I).x
                    End If
                End If
            End If
        Next
        If fndFirstPeak Then
            Return xFndPeak
        Else
            Return x1
        End If
    End Function

    Public Function troughLeftX(ByVal x0 As Double, threshold As Double, UseThreshold As Boolean) As Double
        ' A trough is a sample strictly lower than both neighbours and, with UseThreshold, at or
        ' below threshold. Returns the largest trough x below x0, or x0 when there is none.
        Dim I As Integer, xFndPeak As Double, fndFirstPeak As Boolean

        'now scan all troughs to the left of x0 and find the one closest to x0
        fndFirstPeak = False
        For I = 1 To samples - 2
            If data(I).y < data(I - 1).y And data(I).y < data(I + 1).y And (UseThreshold = False Or data(I).y <= threshold) Then 'this is a trough
                If data(I).x < x0 Then
                    If fndFirstPeak Then
                        xFndPeak = Math.Max(xFndPeak, data(I).x)
                    Else
                        fndFirstPeak = True
                        xFndPeak = data(I).x
                    End If
                End If
            End If
        Next
        If fndFirstPeak Then
            Return xFndPeak
        Else
            Return x0
        End If
    End Function

    Public Function TroughRightX(ByVal x0 As Double, threshold As Double, UseThreshold As Boolean) As Double
        ' Same trough test as troughLeftX. Returns the smallest trough x above x0, or x0 when
        ' there is none.
        Dim I As Integer, xFndPeak As Double, fndFirstPeak As Boolean

        'now scan all troughs to the right of x0 and find the one closest to x0
        fndFirstPeak = False
        For I = 1 To samples - 2
            If data(I).y < data(I - 1).y And data(I).y < data(I + 1).y And (UseThreshold = False Or data(I).y <= threshold) Then 'this is a trough
                If data(I).x > x0 Then
                    If fndFirstPeak Then
                        xFndPeak = Math.Min(xFndPeak, data(I).x)
                    Else
                        fndFirstPeak = True
                        xFndPeak = data(I).x
                    End If
                End If
            End If
        Next
        If fndFirstPeak Then
            Return xFndPeak
        Else
            Return x0
        End If
    End Function

    Friend Function MaxYsampleNo(ByRef rank As Integer, ByVal sweep As Integer, ByVal ignoreFollowers As Boolean) As Integer
        'returns the sample no. of the rank-th largest y-value in a sweep
        'sweep > 0 selects a forward sweep, sweep < 0 a backward sweep.
        '
        '   rank=1 is the highest, rank=2 is the 2nd highest etc.
        'if ignoreFollowers is true then only the first point of a flat tops is considered as a peak.
        'if rank>total samples or rank<1 then -1 is returned.
        Dim N As Integer, i As Integer
        Dim sidx As idxValue
        Dim SidxList As New System.Collections.Generic.List(Of idxValue)
        sidx = New idxValue
        If rank > samples Or rank < 1 Then Return -1
        'first we generate an array of all ys corresponding to the sidx structure and sort this array
        Dim sweepStartIdx As Integer, sweepStopIdx As Integer
        ' The sweep must exist. For a missing one both indices are -1 and data(-1) throws.
        SweepIndexRange(sweep, sweepStartIdx, sweepStopIdx)
        For i = sweepStartIdx To sweepStopIdx
            If ignoreFollowers = True And i > sweepStartIdx Then
                If data(i - 1).y = data(i).y Then Continue For
            End If
            sidx.idx = i
            sidx.value = data(i).y
            SidxList.Add(sidx)
        Next
        SidxList.Sort() 'this is sorted in ascending order
        N = SidxList.Count - rank
        If N < 0 Or N > SidxList.Count - 1 Then
            MaxYsampleNo = -1
        Else
            MaxYsampleNo = SidxList.Item(N).idx
        End If
    End Function

    Friend Function MinYsampleNo(ByRef rank As Integer, ByVal sweep As Integer, ByVal ignoreFollowers As Boolean) As Integer
        'returns the sample no. of the rank-th lowest y-value in a sweep
        'sweep > 0 selects a forward sweep, sweep < 0 a backward sweep.
        '   rank=1 is the lowest, rank=2 is the 2nd lowest etc.

        'if ignoreFollowers is true then only the first point of a flat bottoms is considered as a peak.
        'if rank>total samples or rank<1 then -1 is returned.
        Dim N As Integer, i As Integer
        Dim sidx As idxValue
        Dim SidxList As New System.Collections.Generic.List(Of idxValue)
        sidx = New idxValue
        If rank > samples Or rank < 1 Then Return -1
        'first we generate an array of all ys corresponding to the sidx structure and sort this array
        Dim sweepStartIdx As Integer, sweepStopIdx As Integer
        SweepIndexRange(sweep, sweepStartIdx, sweepStopIdx)
        For i = sweepStartIdx To sweepStopIdx
            If ignoreFollowers = True And i > sweepStartIdx Then
                If data(i - 1).y = data(i).y Then Continue For
            End If
            sidx.idx = i
            sidx.value = data(i).y
            SidxList.Add(sidx)
        Next
        SidxList.Sort() 'this is sorted in ascending order

        ' rank 1 picks entry 0, the lowest. The rest works as in MaxYsampleNo.
        N = rank - 1
        If N < 0 Or N > SidxList.Count - 1 Then
            MinYsampleNo = -1
        Else
            MinYsampleNo = SidxList.Item(N).idx
        End If
    End Function

    Public Sub copyMyProperties(ByVal toCurve As curve)
        'only copies the properties of this curve to another curve but not the data of the samples.
        toCurve.title = Me.title
        toCurve.datafile = Me.datafile
        toCurve.LastWriteTime = Me.LastWriteTime
        toCurve.xcolumn = Me.xcolumn
        toCurve.ycolumn = Me.ycolumn
        toCurve.linecolorno = Me.linecolorno
        toCurve.markercolorno = Me.markercolorno
        toCurve.linewidth = Me.linewidth
        toCurve.marksize = Me.marksize
        toCurve.markfreq = Me.markfreq
        toCurve.marktype = Me.marktype
        toCurve.transpmarker = Me.transpmarker
        toCurve.connect = Me.connect
        toCurve.linestyle = Me.linestyle
        toCurve.clip = Me.clip
        toCurve.smoothing = Me.smoothing
        toCurve.backtrace = Me.backtrace
        toCurve.forwardtrace = Me.forwardtrace
        toCurve.verticaltrace = Me.verticaltrace
        toCurve.visible = Me.visible
        toCurve.inLegend = Me.inLegend
        toCurve.xrange.min = Me.xrange.min
        toCurve.xrange.max = Me.xrange.max
        toCurve.yrange.min = Me.yrange.min
        toCurve.yrange.max = Me.yrange.max
        toCurve.posxrange.min = Me.posxrange.min
        toCurve.posxrange.max = Me.posxrange.max
        toCurve.posyrange.min = Me.posyrange.min
        toCurve.posyrange.max = Me.posyrange.max
        toCurve.digiDisplayType = Me.digiDisplayType
        toCurve.digiThreshold = Me.digiThreshold
        toCurve.digiYindex = Me.digiYindex
        toCurve.digiYlowPix = Me.digiYlowPix
        toCurve.digiYhighPix = Me.digiYhighPix
        toCurve.digiBinaryDigits = Me.digiBinaryDigits
        toCurve.digiDecimalDigits = Me.digiDecimalDigits
        toCurve.digiHexDigits = Me.digiHexDigits
    End Sub

    Private Sub copyMyData(ByVal toCurve As curve)
        ' The target takes the source's length, so any of its old samples beyond that are dropped.
        Array.Resize(toCurve.data, Me.data.Length)
        toCurve.samples = Me.samples
        For I As Integer = 0 To data.Length - 1
            toCurve.data(I).x = Me.data(I).x
            toCurve.data(I).y = Me.data(I).y
        Next
        toCurve.xrange.min = Me.xrange.min
        toCurve.xrange.max = Me.xrange.max
        toCurve.yrange.min = Me.yrange.min
        toCurve.yrange.max = Me.yrange.max
    End Sub

    Private Sub copyMySweeps(ByVal toCurve As curve)
        Dim i As Integer
        ' Clears the target's lists first, so they hold only the copied entries.
        toCurve.posSweepStartIdx.Clear()
        toCurve.negSweepStartIdx.Clear()
        For i = 0 To posSweepStartIdx.Count - 1
            toCurve.posSweepStartIdx.Add(posSweepStartIdx.Item(i))
        Next
        For i = 0 To negSweepStartIdx.Count - 1
            toCurve.negSweepStartIdx.Add(negSweepStartIdx.Item(i))
        Next
    End Sub

    Public Sub copyMe(ByVal toCurve As curve)
        copyMyData(toCurve)
        copyMySweeps(toCurve)
        copyMyProperties(toCurve)
    End Sub

End Class
