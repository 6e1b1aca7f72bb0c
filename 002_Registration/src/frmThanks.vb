' Thank-you form that ends the registration flow. Its links open the vendor, product and FAQ pages
' or a support e-mail, and its close button tears down forms shared with the rest of the program.
' It uses the shared frm1 to frm4: it hides frm3 on activation and releases all four on close.
Imports Registration.clsActAddOn
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Diagnostics

Public Class frmThanks

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Rem Form Load...
    Private Sub frmThanks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Runs on every activation, not only the first, so frm3 is hidden again whenever this form
    ''' regains focus.
    ''' </summary>
    Private Sub frmThanks_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'SplashScreen is hidden....
        If Not frm3 Is Nothing Then frm3.Hide()
    End Sub

    Private Sub bttClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bttClose.Click
        'Close every form open...
        Rem Dispose if not disposed by frmCDRegistration....
        If Not frm1 Is Nothing Then frm1.Dispose()
        If Not frm2 Is Nothing Then frm2.Dispose()
        If Not frm3 Is Nothing Then frm3.Dispose()

        ' frm4 is closed first so its closing events run before it is disposed.
        If Not frm4 Is Nothing Then frm4.Close()
        If Not frm4 Is Nothing Then frm4.Dispose()
    End Sub

    ''' <summary>
    ''' Hands the URL string to the shell through Process.Start, which opens it with the registered
    ''' handler.
    ''' </summary>
    Private Sub llbDorlefen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles llbDorlefen.Click
        'Hyperlink to the vendor site
        Process.Start("http:\\www.vendor.example")
    End Sub

    Private Sub FAQSiteLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles FAQSiteLink.LinkClicked
        'Link to the FAQ Page
        Process.Start("http:\\www.vendor.example\product\faq")
    End Sub

    Private Sub llbDorlefen_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbDorlefen.LinkClicked
        Dim proc As New Process()
        Try
            ' Starts the browser executable with the URL as its argument. A failure to start is
            ' only written to debug output, so the user sees nothing.
            proc.StartInfo.FileName = "iexplore.exe"
            proc.StartInfo.Arguments = "http://www.vendor.example"
            proc.Start()
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try
    End Sub

    Private Sub BugTrailLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BugTrailLink.LinkClicked
        Dim proc As New Process()
        Try
            proc.StartInfo.FileName = "iexplore.exe"
            ' Same launch pattern as the handler above, for the product site.
            proc.StartInfo.Arguments = "http://www.product.example"
            proc.Start()
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try
    End Sub

    Private Sub DorlefenLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DorlefenLink.LinkClicked
        Dim proc As New Process()
        Try
            proc.StartInfo.FileName = "iexplore.exe"
            proc.StartInfo.Arguments = "http://www.vendor.example"
            proc.Start()
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the default mail client with the subject filled in. Unlike the browser handlers, a
        ' failure here is not caught.
        Process.Start("mailto:support@vendor.example?Subject=Bug Trail Registration")
    End Sub
End Class
