''' <summary>
''' An about-style window in which each of three link labels passes a fixed target string to
''' VisitLink, which marks the label visited and hands the string to the shell to open. Each handler
''' catches its own exceptions and shows the same fixed error message. On load, a label shows the
''' product version.
''' </summary>
Public Class Form2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub official_blog_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles official_blog.LinkClicked
        Try
            Call VisitLink("http://blog.example/jroe", official_blog)
        Catch ex As Exception
            MessageBox.Show("Không thể mở liên kết!")
        End Try
    End Sub

    Public Sub VisitLink(ByVal URL As String, ByRef LnkObj As LinkLabel)
        ' This is set before the launch, so the label shows as visited even when Process.Start
        ' throws and the caller's Catch reports the error.
        LnkObj.LinkVisited = True
        System.Diagnostics.Process.Start(URL)
    End Sub

    Private Sub korean_blog_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles korean_blog.LinkClicked
        Try
            Call VisitLink("http://kr.blog.example/jroe", korean_blog)
        Catch ex As Exception
            MessageBox.Show("Không thể mở liên kết!")
        End Try
    End Sub

    Private Sub yim_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles yim.LinkClicked
        Try
            Call VisitLink("ymsgr:sendIM?jroe01", yim)
        Catch ex As Exception
            MessageBox.Show("Không thể mở liên kết!")
        End Try
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The version comes from the application's assembly version attributes, so it changes only
        ' when those do.
        Label2.Text = "Version: " & Application.ProductVersion
    End Sub
End Class
