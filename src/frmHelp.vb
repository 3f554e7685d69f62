''' <summary>
''' Shows the help page at url_wp.
''' </summary>
Public Class frmHelp
    Inherits System.Windows.Forms.Form

    Public url_wp As String
    ''' <summary>
    ''' Docked to fill, the browser resizes with the form. The constructor adds it before Load
    ''' navigates.
    ''' </summary>
    Friend WithEvents WebBrowser1 As New System.Windows.Forms.WebBrowser With {.Dock = DockStyle.Fill}

    Public Sub New()
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(WebBrowser1)
    End Sub

    Private Sub frmHelp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Navigation happens only on Load, so url_wp must be set before the form is shown.
        WebBrowser1.Navigate(url_wp)
    End Sub
End Class
