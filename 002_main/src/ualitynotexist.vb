''' <summary>
''' Holds two small value types: a min/max pair and an index-value pair.
''' </summary>
Public Structure range
    Public min As Double
    Public max As Double

    Public Sub New(ByVal min As Double, ByVal max As Double)
        Me.min = min
        Me.max = max
    End Sub
End Structure

Public Structure idxValue
    Implements IComparable(Of idxValue)

    Public idx As Integer
    Public value As Double
    ''' <summary>
    ''' Orders by value alone, so sorting keeps each idx attached and equal values tie.
    ''' </summary>
    Public Function CompareTo(ByVal other As idxValue) As Integer Implements IComparable(Of idxValue).CompareTo
        Return value.CompareTo(other.value)
    End Function
End Structure
