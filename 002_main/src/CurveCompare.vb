''' <summary>
''' Holds plain data types with no logic of their own: a named color, a pair of double coordinates,
''' and a curve subclass that adds one Boolean flag per curve property.
''' </summary>
Public Class CurveColor
    Public name As String
    Public color As Color

End Class

Public Structure DblPoint
    Public x As Double
    Public y As Double

    ''' <summary>
    ''' Sets both fields; the parameterless default leaves x and y at zero.
    ''' </summary>
    Public Sub New(ByVal x As Double, ByVal y As Double)
        Me.x = x
        Me.y = y
    End Sub
End Structure

''' <summary>
''' Inherits every curve field, so these flags sit alongside a full set of curve values.
''' </summary>
Public Class CurveCompare
    Inherits curve
    Public Commontitle As Boolean
    Public Commondatafile As Boolean
    Public Commonxcolumn As Boolean
    Public Commonycolumn As Boolean
    Public Commondrawpenwidth As Boolean
    Public Commonlinecolorno As Boolean
    Public Commonmarkercolorno As Boolean
    Public Commonmarksize As Boolean
    Public Commonmarktype As Boolean
    Public Commonmarkfreq As Boolean
    Public Commontranspmarker As Boolean
    Public Commonconnect As Boolean
    Public Commonlinestyle As Boolean
    Public Commonclip As Boolean
    Public Commonsmoothing As Boolean
    Public Commonbacktrace As Boolean
    Public Commonforwardtrace As Boolean
    Public Commonverticaltrace As Boolean
    Public Commonvisible As Boolean
    Public Commoninlegend As Boolean
    Public Commondigithreshold As Boolean
    Public commondigidisplaytype As Boolean

End Class
