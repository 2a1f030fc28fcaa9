' Declares the enumerations used for curve drawing and graph kind, and the area structure that
' pairs an X and a Y range. The enum values are explicit integers starting at 0.
Imports VBaddin
Public Enum connectstyles
    none = 0
    linear = 1
    stepFirst = 2
    stepMiddle = 3
    stepSecond = 4
    histogramLine = 5
    histogramHalf = 6
    histogramFull = 7
End Enum
Public Enum clipstyles
    ClipNever = 0
    ClipWithTwoMissing = 1
    ClipWithOneMissing = 2
End Enum
''' <summary>
''' This decides which curve settings saveGraphToScript writes: connect, trace, clip and mark
''' settings for analog graphs, and display type and threshold for digital graphs.
''' </summary>
Public Enum graphtype
    analog = 0
    digital = 1
End Enum
Public Enum linestyles
    solid = 0
    dashed = 1
    dotted = 2
    dashdotted = 3
End Enum
Public Enum marktypes
    dot = 0
    x = 1
    cross = 2
    square = 3
    circle = 4
    diamond = 5
    filledsquare = 6
    filledcircle = 7
    filleddiamond = 8
    star = 9
    triangleup = 10
    triangledown = 11
    filledtriangleup = 12
    filledtriangledown = 13
End Enum
Public Enum markfrequencies
    sample = 0
    grid = 1
End Enum

Public Structure area
    Dim X As range
    Dim Y As range
End Structure
