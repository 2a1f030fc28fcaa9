''' <summary>
''' Stores a text annotation's content, placement and style. The constructor seeds its defaults from
''' the Options form's controls, copyProperties and copyMe copy all fifteen properties onto another
''' Note, and NoteCompare adds one Boolean per Note property.
''' </summary>
Public Class Note

    Public Property title As String
    Public Property text As String
    Public Property fontsize As Integer
    Public Property visible As Boolean
    Public Property xloc As Double
    Public Property yloc As Double
    Public Property xpix As Double
    Public Property ypix As Double
    Public Property xco As Double
    Public Property yco As Double
    Public Property orientation As Integer
    Public Property usecoordinates As Boolean
    Public Property showarrow As Boolean
    Public Property transparent As Boolean
    Public Property italic As Boolean

    Public Sub New()
        xloc = 50
        yloc = 50
        ' These read the controls of the Options form's default instance, so a new Note takes
        ' whatever those controls currently show.
        visible = My.Forms.Options.ckbNoteVisible.Checked
        usecoordinates = My.Forms.Options.ckbNoteUseCoordinates.Checked
        transparent = My.Forms.Options.ckbNoteTransparent.Checked
        showarrow = My.Forms.Options.ckbNoteShowArrow.Checked
        italic = My.Forms.Options.ckbNoteItalic.Checked
        ' CInt throws on empty or non-numeric text; the Catch then falls back to size 8.
        Try
            fontsize = CInt(My.Forms.Options.cmbNoteFontSize.Text)
        Catch ex As Exception
            fontsize = 8
        End Try
        ' Adds one to the combo index, so the first item gives 1 and no selection (-1) gives 0.
        orientation = My.Forms.Options.cmbNoteOrientation.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Copies every property one by one, so a new property must also be added here or copies will
    ''' lose it.
    ''' </summary>
    Public Sub copyProperties(ByVal tonote As Note)
        tonote.title = title
        tonote.orientation = orientation
        tonote.xloc = xloc
        tonote.yloc = yloc
        tonote.xpix = xpix
        tonote.ypix = ypix
        tonote.xco = xco
        tonote.yco = yco
        tonote.text = text
        tonote.visible = visible
        tonote.fontsize = fontsize
        tonote.usecoordinates = usecoordinates
        tonote.transparent = transparent
        tonote.showarrow = showarrow
        tonote.italic = italic
    End Sub

    ''' <summary>
    ''' Only delegates to copyProperties.
    ''' </summary>
    Public Sub copyMe(ByVal toNote As Note)
        copyProperties(toNote)
    End Sub

End Class

Public Class NoteCompare
    Inherits Note
    Public Commontitle As Boolean
    Public Commontext As Boolean
    Public commonvisible As Boolean
    Public commonfontsize As Boolean
    Public commonxloc As Boolean
    Public commonyloc As Boolean
    Public commonxpix As Boolean
    Public commonypix As Boolean
    Public commonxco As Boolean
    Public commonyco As Boolean
    Public commonorientation As Boolean
    Public commonusecoordinates As Boolean
    Public commontransparent As Boolean
    Public commonshowarrow As Boolean
    Public commonitalic As Boolean

End Class
