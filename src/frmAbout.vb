' About dialog that fills its title, version and description labels from the application's product
' name and assembly version when loaded. A shared DefInstance property lazily builds a single form
' and rebuilds it once disposed. The OK button and Escape both close and dispose it, so the next
' DefInstance read creates a fresh form.
Imports System.Diagnostics
Imports System.Reflection

Public Class frmAbout
    Private Shared m_FormDefInstance As frmAbout
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As frmAbout
        Get
            ' A disposed form cannot be shown again, so it is replaced.
            If m_FormDefInstance Is Nothing OrElse m_FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_FormDefInstance = New frmAbout()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_FormDefInstance
        End Get
        Set(ByVal Value As frmAbout)
            m_FormDefInstance = Value
        End Set
    End Property

#Region "Form Loading, Unloading, MDIChile focus events"
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & System.Windows.Forms.Application.ProductName
        labVersion.Text = "Version " & Assembly.GetExecutingAssembly.GetName.Version.Major.ToString & "." & _
                        Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString & "." & _
                        Assembly.GetExecutingAssembly.GetName.Version.Revision.ToString
        labTitle.Text = System.Windows.Forms.Application.ProductName
        labDescription.Text = "  " & System.Windows.Forms.Application.ProductName
        ' Makes 21 characters starting at index 6 of the label's text clickable, carrying the
        ' address as link data.
        lnklabPeldeDorWeb.Links.Add(6, 21, "http://www.peldedor.com")

    End Sub
    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

    Private Sub frmAbout_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape reuses the OK handler, so both paths close and dispose alike.
            butOk_Click(sender, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Hands the clicked link's data to Process.Start, which opens it with the system's default
    ''' handler.
    ''' </summary>
    Private Sub lnklabPeldeDorWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklabPeldeDorWeb.LinkClicked
        ' Open the link location in a Web browser.
        Process.Start(e.Link.LinkData)
    End Sub
End Class
