''' <summary>Places the controls of the plain tax form layouts (1099-MISC, NEC, DIV, G and B).</summary>
Friend Module FormLayout

    ''' <summary>Names c, sets its caption and bounds and adds it to parent; a panel gets a frame.</summary>
    Public Sub Place(parent As Control, c As Control, name As String, text As String, x As Integer, y As Integer, w As Integer, h As Integer)
        c.Name = name
        c.Text = text
        c.SetBounds(x, y, w, h)
        If TypeOf c Is Panel Then CType(c, Panel).BorderStyle = BorderStyle.FixedSingle
        parent.Controls.Add(c)
    End Sub

End Module
