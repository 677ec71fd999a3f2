Imports System.Drawing.Bitmap

Public NotInheritable Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Set version string
        lblVersion.Text = String.Format(My.Resources.ResourceStrings.VERSION_MAJOR_MINOR, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        'Set copyright string
        lblCopyright.Text = My.Application.Info.Copyright
        lblCopyright.Left = lblIntegrating.Right - lblCopyright.Width

        'Load custom logo
        If Not String.IsNullOrWhiteSpace(My.MySettings.Default.CompanyLogo) = True AndAlso My.Computer.FileSystem.FileExists(My.MySettings.Default.CompanyLogo) = True Then
            ' Only a non-blank path to a file that exists replaces the designer image. Otherwise
            ' the built-in logo stays.
            picCompanyLogo.Load(My.MySettings.Default.CompanyLogo)
        End If

        If Not String.IsNullOrWhiteSpace(My.MySettings.Default.ProductLogo) = True AndAlso My.Computer.FileSystem.FileExists(My.MySettings.Default.ProductLogo) = True Then
            picProductLogo.Load(My.MySettings.Default.ProductLogo)
        End If
    End Sub

    Private Sub frmSplash_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim Pen As New Pen(Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer)))

        'Vertical line
        Dim MiddleX As Integer = CInt(Me.ClientSize.Width / 2)
        ' Divider at the client-area centre, spanning the company logo's height. A 428-wide client
        ' area gives x = 214.
        e.Graphics.DrawLine(Pen, MiddleX, picCompanyLogo.Top, MiddleX, picCompanyLogo.Bottom)

        'Horizontal line
        Dim MiddleY As Integer = CInt(lblIntegrating.Top + lblIntegrating.Height / 2)
        e.Graphics.DrawLine(Pen, 0, MiddleY, Me.ClientSize.Width, MiddleY)
        Pen.Dispose()

    End Sub

End Class
