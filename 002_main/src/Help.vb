''' <summary>
''' Manual viewer form that shows a page in its browser control, or as plain text under Mono. The
''' Back and Forward buttons follow the browser history through its CanGo events, and the form opens
''' near the mouse cursor.
''' </summary>
Public Class Help

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        WebBrowser1.GoBack()
    End Sub

    Private Sub btnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForward.Click
        WebBrowser1.GoForward()
    End Sub

    ''' <summary>
    ''' Shows a page of the manual. Under Mono the browser control has no engine and stays blank,
    ''' so the page is shown as plain text instead: tags removed, one line per paragraph, heading
    ''' and list item, entities decoded.
    ''' </summary>
    Friend Sub ShowManual(ByVal file As String)
        ' Type.GetType returns Nothing for this name unless the program runs on Mono.
        If Type.GetType("Mono.Runtime") Is Nothing Then
            WebBrowser1.Navigate(file)
            Exit Sub
        End If
        Dim page As String = System.IO.File.ReadAllText(file)
        ' Removes the head section and turns every whitespace run into one space, so line breaks
        ' come only from the tags replaced below.
        page = System.Text.RegularExpressions.Regex.Replace(page, "<head.*?</head>|\s+", " ", System.Text.RegularExpressions.RegexOptions.Singleline)
        page = System.Text.RegularExpressions.Regex.Replace(page, "<li[^>]*>", vbCrLf & "  - ")
        page = System.Text.RegularExpressions.Regex.Replace(page, "</?(p|h\d|ul|ol|br|div|pre|table|tr)\b[^>]*>", vbCrLf)
        page = System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(page, "<[^>]*>", ""))
        ' Each run of line breaks with the spaces around them is reduced to one break, so empty
        ' paragraphs leave no blank lines.
        txtManual.Text = System.Text.RegularExpressions.Regex.Replace(page, "( *\r\n *)+", vbCrLf).Trim()
        WebBrowser1.Visible = False
        txtManual.Visible = True
    End Sub

    Private Sub set_buttons()
        btnBack.Enabled = WebBrowser1.CanGoBack
        btnForward.Enabled = WebBrowser1.CanGoForward
    End Sub

    Private Sub form_load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fl As Drawing.Point
        fl = New Drawing.Point
        fl.X = System.Windows.Forms.Control.MousePosition.X
        fl.Y = System.Windows.Forms.Control.MousePosition.Y
        ' The form is centred horizontally on the cursor, 8 pixels above it, and then kept within
        ' the primary screen. For a 1920-pixel-wide screen, a 600-pixel form and the cursor at x
        ' 1800, x becomes 1500 and is then limited to 1320.
        fl.X = fl.X - CInt(Me.Width / 2)
        fl.Y = fl.Y - 8
        Dim screenWidth As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        Dim screenHeight As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        fl.X = Math.Max(0, fl.X)
        fl.Y = Math.Max(0, fl.Y)
        ' Min is applied after Max, so a form wider than the screen gets a negative x.
        fl.X = Math.Min(screenWidth - Me.Width, fl.X)
        fl.Y = Math.Min(screenHeight - Me.Height, fl.Y)
        Me.Location = fl
        set_buttons()
    End Sub

    Private Sub WebBrowser1_CanGoBackChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.CanGoBackChanged
        set_buttons()
    End Sub

    Private Sub WebBrowser1_CanGoForwardChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.CanGoForwardChanged
        set_buttons()
    End Sub

End Class
