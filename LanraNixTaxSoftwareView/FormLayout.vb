''' <summary>
''' Plain layout helpers for the InitializeComponent of the tax form screens: each creates a
''' control when its field is still empty, names it, places it and adds it to its parent; Place does
''' the same for a control already made.
''' </summary>
Friend Module FormLayout

    Public Sub Put(Of T As {Control, New})(parent As Control, ByRef c As T, name As String, text As String, x As Integer, y As Integer, w As Integer, h As Integer)
        If c Is Nothing Then c = New T
        c.Name = name
        c.Text = text
        c.SetBounds(x, y, w, h)
        parent.Controls.Add(c)
    End Sub

    ''' <summary>A bordered panel.</summary>
    Public Sub Frame(parent As Control, ByRef p As Panel, name As String, x As Integer, y As Integer, w As Integer, h As Integer)
        Put(parent, p, name, "", x, y, w, h)
        p.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>A text box; the payer and recipient boxes are read-only (a click opens their dialog).</summary>
    Public Sub Entry(parent As Control, ByRef t As TextBox, name As String, x As Integer, y As Integer, w As Integer, Optional isReadOnly As Boolean = False)
        Put(parent, t, name, "", x, y, w, 20)
        t.ReadOnly = isReadOnly
    End Sub

    ''' <summary>A caption in a panel: the box number (when given) and its text.</summary>
    Public Sub Caption(p As Panel, ByRef num As Label, numName As String, numText As String, ByRef cap As Label, capName As String, capText As String, Optional h As Integer = 16)
        If numName <> "" Then Put(p, num, numName, numText, 2, 2, 26, 16)
        Put(p, cap, capName, capText, If(numName = "", 2, 28), 2, p.Width - If(numName = "", 6, 32), h)
    End Sub

    ''' <summary>An amount box: a panel with its number, caption, "$" and the right-aligned amount.</summary>
    Public Sub AmountBox(parent As Control, ByRef p As Panel, pName As String, x As Integer, y As Integer, w As Integer,
                         ByRef num As Label, numName As String, numText As String, ByRef cap As Label, capName As String, capText As String,
                         ByRef dollar As Label, dollarName As String, ByRef t As TextBox, tName As String, Optional h As Integer = 45)
        Frame(parent, p, pName, x, y, w, h)
        Caption(p, num, numName, numText, cap, capName, capText, h - 27)
        Put(p, dollar, dollarName, "$", 2, h - 23, 12, 16)
        Entry(p, t, tName, 16, h - 25, w - 22)
        t.TextAlign = HorizontalAlignment.Right
    End Sub

    ''' <summary>A link-styled label (the instructions link).</summary>
    Public Sub Link(parent As Control, ByRef l As Label, name As String, text As String, x As Integer, y As Integer, w As Integer)
        Put(parent, l, name, text, x, y, w, 18)
        l.ForeColor = Color.Blue
        l.Cursor = Cursors.Hand
        l.Font = New Font(l.Font, FontStyle.Underline)
    End Sub

    ''' <summary>Names c, sets its caption and bounds and adds it to parent; a panel gets a frame.</summary>
    Public Sub Place(parent As Control, c As Control, name As String, text As String, x As Integer, y As Integer, w As Integer, h As Integer)
        c.Name = name
        c.Text = text
        c.SetBounds(x, y, w, h)
        If TypeOf c Is Panel Then CType(c, Panel).BorderStyle = BorderStyle.FixedSingle
        parent.Controls.Add(c)
    End Sub

End Module
