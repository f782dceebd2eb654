''' <summary>
''' Report preview: the document's branch, type and number above a browser showing the report's
''' HTML.
''' </summary>
Public Class ShowHTMLRpt
    Inherits System.Windows.Forms.Form

    Friend brancode As New TextBox
    Friend doctype As New TextBox
    Friend docno As New TextBox
    Friend WebBrowser1 As New WebBrowser

    Public Sub New()
        Dim header As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 30}
        For Each box As TextBox In {brancode, doctype, docno}
            box.ReadOnly = True
            header.Controls.Add(box)
        Next
        WebBrowser1.Dock = DockStyle.Fill
        Controls.Add(WebBrowser1)
        Controls.Add(header)
        Name = "ShowHTMLRpt"
        Text = "Print Preview"
        Size = New Size(900, 650)
        StartPosition = FormStartPosition.CenterParent
    End Sub
End Class
