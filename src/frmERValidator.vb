' Validates an XML file against an XSD schema the user picks and reports each problem either in a
' text box on the form or in a log file. The validate handler loads the schema into a collection,
' wraps the input in a validating reader and reads it to the end. Each validation event goes to a
' shared callback, which clears a shared valid flag and then appends to the error text or writes a
' line to file number 1. The callback depends on shared fields that the handler sets before
' reading starts: the text reader, for line positions, and the log file name. The schema path is
' read from the registry on load and saved back on closing.
Imports System.Xml
Imports System.Xml.Schema

Public Class frmERValidator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True at the start of each run and cleared by the callback on any event, so it is read
    ''' only after the whole file has been read.
    ''' </summary>
    Private Shared blnValidFile As Boolean
    ''' <summary>
    ''' Collects messages only when no log file is given; reset at the start of each such run.
    ''' </summary>
    Private Shared strErrDetails As String

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmERValidator())
    End Sub

    ''' <summary>
    ''' Kept shared so the callback can close nothing itself but still report through the text
    ''' reader below.
    ''' </summary>
    Private Shared reader As XmlValidatingReader = Nothing
    ''' <summary>
    ''' The callback reads line and position from this underlying reader, giving the location being
    ''' parsed when the event fired.
    ''' </summary>
    Private Shared treader As XmlTextReader = Nothing

    ''' <summary>
    ''' Empty means results go to the form; otherwise it is the path opened as file number 1.
    ''' </summary>
    Private Shared ErrorFileName As String = String.Empty

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub frmERValidator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName & " - Ver " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major.ToString _
        & "." & System.Reflection.Assembly.GetExecutingAssembly.GetName().Version.Minor.ToString _
        & "." & System.Reflection.Assembly.GetExecutingAssembly.GetName().Version.Revision.ToString
        ' Restores the schema path saved by the closing handler.
        txtSchema.Text = RegAccess.GetKeyValue("Software\Chartered Information System\TaxPro ITER", "e-Return Schema")
    End Sub

    Public Shared Sub ValidationCallback(ByVal sender As Object, ByVal args As ValidationEventArgs)
        ' Warnings also land here, so even a warning marks the file invalid.
        blnValidFile = False
        If ErrorFileName = "" Then
            ' Appends with a line break so each message shows on its own line in the text box.
            strErrDetails = strErrDetails & args.Severity.ToString & ": Line No: " & treader.LineNumber.ToString & " Position: " & treader.LinePosition.ToString & " - " & args.Message & vbCrLf
        Else
            ' Holds only the current message, because each one is written straight to the log file
            ' that the click handler already opened.
            strErrDetails = args.Severity.ToString & ": Line No: " & treader.LineNumber.ToString & " Position: " & treader.LinePosition.ToString & " - " & args.Message
            WriteLine(1, strErrDetails)
        End If
    End Sub

    Private Sub butValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butValidate.Click
        ' Any runtime error jumps to ErrCheck, which restores the cursor, closes the reader and
        ' file 1, and shows the error number and description.
        On Error GoTo ErrCheck
        Dim sc As XmlSchemaCollection = New XmlSchemaCollection

        If txtSchema.Text = "" Then
            MsgBox("Please Specify XML Schema to validate against", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation)
            butChangeSchema.Focus()
            Exit Sub
        End If

        If txtInputFile.Text = "" Then
            MsgBox("Please specify Input XML file name to be validated", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation)
            txtInputFile.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        blnValidFile = True
        ErrorFileName = txtErrorLogFile.Text
        If ErrorFileName = "" Then
            strErrDetails = ""
            txtErrorDetails.Text = ""
        Else
            ' Output mode creates the log file or empties an existing one.
            FileOpen(1, ErrorFileName, OpenMode.Output)
        End If

        Dim schemaReader As XmlTextReader = New XmlTextReader(txtSchema.Text)
        ' With no resolver, external references in the schema are not fetched.
        schemaReader.XmlResolver = Nothing
        ' Nothing as the namespace makes the collection take the target namespace from the schema
        ' itself.
        sc.Add(Nothing, schemaReader)
        schemaReader.Close()
        treader = New XmlTextReader(txtInputFile.Text)
        reader = New XmlValidatingReader(treader)
        reader.Schemas.Add(sc)
        reader.ValidationType = ValidationType.Schema

        AddHandler reader.ValidationEventHandler, AddressOf ValidationCallback

        ' Reading every node is what drives validation, so the loop body is empty and errors
        ' arrive only through the callback.
        Do While reader.Read
        Loop

        reader.Close()

        If ErrorFileName = "" Then
            txtErrorDetails.Text = strErrDetails
        Else
            FileClose(1)
        End If
        Me.Cursor = Cursors.Default
        If blnValidFile = True Then
            MsgBox("Valid XML Return File", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information)
        Else
            If ErrorFileName = "" Then
                MsgBox("Errors Found in XML Return File.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
            Else
                If MsgBox("Errors Fount in XML Return File.  Please refer Error log File.  Open Error log File ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) = MsgBoxResult.Yes Then
                    ' The path is wrapped in quotes so paths with spaces reach the editor intact.
                    Shell("notepad.exe """ & ErrorFileName & """", AppWinStyle.MaximizedFocus)
                End If
            End If
        End If

        Exit Sub
ErrCheck:
        Me.Cursor = Cursors.Default
        If reader IsNot Nothing Then reader.Close()
        FileClose(1)
        MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "norroTor XML Validator - Error")
        Exit Sub
    End Sub

    Private Sub butBrowseInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowseInput.Click
        Dim FileDialog1 As OpenFileDialog
        FileDialog1 = New OpenFileDialog
        FileDialog1.InitialDirectory = RegAccess.GetKeyValue("Software\Chartered Information System\TaxPro ITER", "e-Return File Path")
        FileDialog1.Filter = "XML Files (*.xml)|*.xml|All files (*.*)|*.*"
        FileDialog1.FilterIndex = 1
        ' Allows typing a path that does not exist; the failure then surfaces at validation time
        ' through ErrCheck.
        FileDialog1.CheckFileExists = False

        If FileDialog1.ShowDialog() = DialogResult.OK Then
            txtInputFile.Text = FileDialog1.FileName
        End If
    End Sub

    Private Sub butBrowseOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowseOutput.Click
        Dim FileDialog1 As OpenFileDialog
        FileDialog1 = New OpenFileDialog
        FileDialog1.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
        FileDialog1.FilterIndex = 1
        ' A new log name is fine because opening for output creates the file.
        FileDialog1.CheckFileExists = False

        If FileDialog1.ShowDialog() = DialogResult.OK Then
            txtErrorLogFile.Text = FileDialog1.FileName
        End If
    End Sub

    Private Sub butChangeSchema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butChangeSchema.Click
        Dim FileDialog1 As OpenFileDialog
        FileDialog1 = New OpenFileDialog
        FileDialog1.Filter = "XML Schema (*.xsd)|*.xsd|All files (*.*)|*.*"
        FileDialog1.FilterIndex = 1
        FileDialog1.CheckFileExists = False

        If FileDialog1.ShowDialog() = DialogResult.OK Then
            txtSchema.Text = FileDialog1.FileName
        End If
    End Sub


    Private Sub frmERValidator_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Persists the schema path for the next load.
        RegAccess.SetKeyValue("Software\Chartered Information System\TaxPro ITER", "e-Return Schema", txtSchema.Text)
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        Close()
    End Sub

    Private Sub butAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAbout.Click
        frmAbout.DefInstance.ShowDialog()
    End Sub

    Private Sub txtErrorLogFile_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtErrorLogFile.TextChanged
        ' Any non-empty change to an input clears results that no longer match it.
        If txtErrorLogFile.Text <> "" Then
            txtErrorDetails.Text = ""
        End If
    End Sub

    Private Sub txtInputFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInputFile.TextChanged
        If txtInputFile.Text <> "" Then
            txtErrorDetails.Text = ""
        End If
    End Sub

    Private Sub txtSchema_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSchema.TextChanged
        If txtSchema.Text <> "" Then
            txtErrorDetails.Text = ""
        End If
    End Sub
End Class
