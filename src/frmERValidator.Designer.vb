Partial Class frmERValidator
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents butAbout As System.Windows.Forms.Button
    Friend WithEvents butChangeSchema As System.Windows.Forms.Button
    Friend WithEvents txtSchema As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtErrorLogFile As System.Windows.Forms.TextBox
    Friend WithEvents butBrowseInput As System.Windows.Forms.Button
    Friend WithEvents butBrowseOutput As System.Windows.Forms.Button
    Friend WithEvents txtInputFile As System.Windows.Forms.TextBox
    Friend WithEvents butValidate As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtErrorDetails As System.Windows.Forms.TextBox
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmERValidator))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.butAbout = New System.Windows.Forms.Button()
        Me.butChangeSchema = New System.Windows.Forms.Button()
        Me.txtSchema = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.butClose = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtErrorLogFile = New System.Windows.Forms.TextBox()
        Me.butBrowseInput = New System.Windows.Forms.Button()
        Me.butBrowseOutput = New System.Windows.Forms.Button()
        Me.txtInputFile = New System.Windows.Forms.TextBox()
        Me.butValidate = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtErrorDetails = New System.Windows.Forms.TextBox()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.butAbout)
        Me.Panel1.Controls.Add(Me.butChangeSchema)
        Me.Panel1.Controls.Add(Me.txtSchema)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.butClose)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtErrorLogFile)
        Me.Panel1.Controls.Add(Me.butBrowseInput)
        Me.Panel1.Controls.Add(Me.butBrowseOutput)
        Me.Panel1.Controls.Add(Me.txtInputFile)
        Me.Panel1.Controls.Add(Me.butValidate)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(602, 153)
        Me.Panel1.TabIndex = 15
        '
        'butAbout
        '
        Me.butAbout.Location = New System.Drawing.Point(376, 120)
        Me.butAbout.Name = "butAbout"
        Me.butAbout.Size = New System.Drawing.Size(86, 23)
        Me.butAbout.TabIndex = 27
        Me.butAbout.Text = "&About"
        Me.ToolTip1.SetToolTip(Me.butAbout, "Visit www.vendor.example or write us at sales@vendor.example")
        '
        'butChangeSchema
        '
        Me.butChangeSchema.Location = New System.Drawing.Point(488, 15)
        Me.butChangeSchema.Name = "butChangeSchema"
        Me.butChangeSchema.Size = New System.Drawing.Size(85, 22)
        Me.butChangeSchema.TabIndex = 26
        Me.butChangeSchema.Text = "C&hange"
        Me.ToolTip1.SetToolTip(Me.butChangeSchema, "Change XML Schema File / Path")
        '
        'txtSchema
        '
        Me.txtSchema.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtSchema.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSchema.Enabled = False
        Me.txtSchema.Location = New System.Drawing.Point(112, 16)
        Me.txtSchema.Name = "txtSchema"
        Me.txtSchema.Size = New System.Drawing.Size(368, 20)
        Me.txtSchema.TabIndex = 24
        Me.txtSchema.Text = "C:\norroTor\norroTor ITeR\itsschema.xsd"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(32, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "XML Schema"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(112, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(344, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Leave blank if you want on screen error messages."
        '
        'butClose
        '
        Me.butClose.Location = New System.Drawing.Point(281, 120)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(86, 23)
        Me.butClose.TabIndex = 22
        Me.butClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.butClose, "Close norroTor e-Return XML Validator")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Error &Log File"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(32, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Input &XML File"
        '
        'txtErrorLogFile
        '
        Me.txtErrorLogFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtErrorLogFile.Location = New System.Drawing.Point(112, 80)
        Me.txtErrorLogFile.Name = "txtErrorLogFile"
        Me.txtErrorLogFile.Size = New System.Drawing.Size(368, 20)
        Me.txtErrorLogFile.TabIndex = 19
        Me.txtErrorLogFile.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtErrorLogFile, "Error log file to be created (Optional)")
        '
        'butBrowseInput
        '
        Me.butBrowseInput.Location = New System.Drawing.Point(488, 47)
        Me.butBrowseInput.Name = "butBrowseInput"
        Me.butBrowseInput.Size = New System.Drawing.Size(85, 22)
        Me.butBrowseInput.TabIndex = 18
        Me.butBrowseInput.Text = "&Browse"
        Me.ToolTip1.SetToolTip(Me.butBrowseInput, "Browse and Select XML File to be validated")
        '
        'butBrowseOutput
        '
        Me.butBrowseOutput.Location = New System.Drawing.Point(488, 79)
        Me.butBrowseOutput.Name = "butBrowseOutput"
        Me.butBrowseOutput.Size = New System.Drawing.Size(85, 22)
        Me.butBrowseOutput.TabIndex = 17
        Me.butBrowseOutput.Text = "B&rowse"
        Me.ToolTip1.SetToolTip(Me.butBrowseOutput, "Browse Errorlog file")
        '
        'txtInputFile
        '
        Me.txtInputFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInputFile.Location = New System.Drawing.Point(112, 48)
        Me.txtInputFile.Name = "txtInputFile"
        Me.txtInputFile.Size = New System.Drawing.Size(368, 20)
        Me.txtInputFile.TabIndex = 16
        Me.txtInputFile.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtInputFile, "e-Return XML file to be validated")
        '
        'butValidate
        '
        Me.butValidate.Location = New System.Drawing.Point(184, 120)
        Me.butValidate.Name = "butValidate"
        Me.butValidate.Size = New System.Drawing.Size(86, 23)
        Me.butValidate.TabIndex = 15
        Me.butValidate.Text = "&Validate"
        Me.ToolTip1.SetToolTip(Me.butValidate, "Validate Input XML e-Return file as per schema")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtErrorDetails)
        Me.Panel2.Controls.Add(Me.StatusBar1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 153)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(602, 242)
        Me.Panel2.TabIndex = 16
        '
        'txtErrorDetails
        '
        Me.txtErrorDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtErrorDetails.Location = New System.Drawing.Point(0, 0)
        Me.txtErrorDetails.Multiline = True
        Me.txtErrorDetails.Name = "txtErrorDetails"
        Me.txtErrorDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtErrorDetails.Size = New System.Drawing.Size(602, 226)
        Me.txtErrorDetails.TabIndex = 0
        Me.txtErrorDetails.Text = ""
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 226)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(602, 16)
        Me.StatusBar1.TabIndex = 1
        Me.StatusBar1.Text = "norroTor ITeR - India's first Income Tax e-Return filing software with support for al" & _
        "l eight return forms. Ph: (0000) 5550100"
        Me.ToolTip1.SetToolTip(Me.StatusBar1, "Visit www.vendor.example or write us at sales@vendor.example")
        Me.StatusBar1.Visible = False
        '
        'frmERValidator
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(602, 395)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmERValidator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "norroTor e-Return XML Validator"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
