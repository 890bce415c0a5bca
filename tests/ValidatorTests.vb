Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the main validator window through its controls and answers its modal windows from a
''' timer. The assembly attribute makes tests run one at a time, which matters because they share
''' one HKLM key and Application.OpenForms.
''' </summary>
Public Class ValidatorTests
    Private Const Key As String = "Software\Chartered Information System\TaxPro ITER"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own fresh temp folder and
    ''' files. Fields initialize in declaration order, so dir must stay above the fields that call
    ''' Save.
    ''' </summary>
    Private ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' The schema requires a Return element holding PAN as a string and then Income as a decimal,
    ''' in that order.
    ''' </summary>
    Private ReadOnly schema As String = Save("return.xsd", "<xs:schema xmlns:xs=""http://www.w3.org/2001/XMLSchema""><xs:element name=""Return""><xs:complexType><xs:sequence>" &
        "<xs:element name=""PAN"" type=""xs:string""/><xs:element name=""Income"" type=""xs:decimal""/></xs:sequence></xs:complexType></xs:element></xs:schema>")
    Private ReadOnly validInput As String = Save("valid.xml", "<Return><PAN>ABCDE1234F</PAN><Income>500000</Income></Return>")
    Private ReadOnly invalidInput As String = Save("invalid.xml", "<?xml version=""1.0""?>" & vbCrLf & "<Return>" & vbCrLf & "  <PAN>ABCDE1234F</PAN>" & vbCrLf & "  <Income>lots</Income>" & vbCrLf & "  <Extra/>" & vbCrLf & "</Return>")

    ''' <summary>
    ''' Overwrites any existing file and returns the full path.
    ''' </summary>
    Private Function Save(name As String, text As String) As String
        Dim target As String = Path.Combine(dir, name)
        File.WriteAllText(target, text)
        Return target
    End Function

    ''' <summary>Opens the main window as Sub Main does, shown so that its buttons can be clicked.</summary>
    Private Shared Function Open() As frmERValidator
        ' DoEvents lets the pending Load and Shown messages run, so the boxes are filled before a
        ' test reads them.
        Dim form As New frmERValidator()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Searches nested containers too and takes the first match; if no control has that name,
    ''' indexing the empty array throws.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Runs act, lets handle deal with each modal window that opens meanwhile, and returns their captions.</summary>
    Private Shared Function Answer(act As Action, handle As Action(Of Form)) As List(Of String)
        ' A WinForms timer ticks on the UI thread, and a modal ShowDialog inside act keeps pumping
        ' messages, so the tick can reach each dialog while act is blocked. The seen set keeps a
        ' dialog that stays open across ticks from being handled twice.
        Dim captions As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Copied to an array because handle may close forms and change
                                   ' OpenForms while it is being looped over.
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If box.Modal AndAlso seen.Add(box) Then
                                           captions.Add(box.Text)
                                           handle(box)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        act()
        ' A modal window that opens after act returns is not seen or handled.
        timer.Stop()
        Return captions
    End Function

    Private Shared Function Answer(act As Action, Optional result As DialogResult = DialogResult.OK) As List(Of String)
        ' Setting DialogResult on a modal form ends its ShowDialog with that result.
        Return Answer(act, Sub(box) box.DialogResult = result)
    End Function

    Private Shared Function Validate(form As Form, Optional result As DialogResult = DialogResult.OK) As List(Of String)
        ' The returned count is the number of modal windows that Validate opened.
        Return Answer(Sub() Find(Of Button)(form, "butValidate").PerformClick(), result)
    End Function

    ''' <summary>
    ''' An empty log means no error log file is asked for.
    ''' </summary>
    Private Sub Fill(form As Form, schemaPath As String, input As String, Optional log As String = "")
        Find(Of TextBox)(form, "txtSchema").Text = schemaPath
        Find(Of TextBox)(form, "txtInputFile").Text = input
        Find(Of TextBox)(form, "txtErrorLogFile").Text = log
    End Sub

    <Fact>
    Public Sub StartShowsSchemaSavedInRegistry()
        ' A first start only reads HKLM, where a user without admin rights may not write.
        Registry.LocalMachine.DeleteSubKeyTree(Key, False)
        ' With the key deleted, the window starts with an empty schema box and does not create the
        ' key.
        Using form = Open()
            Assert.Equal("", Find(Of TextBox)(form, "txtSchema").Text)
            Assert.Null(Registry.LocalMachine.OpenSubKey(Key))
        End Using
        Registry.LocalMachine.CreateSubKey(Key).SetValue("e-Return Schema", schema)
        Dim title As String = "", schemaShown As String = ""
        ' Main runs its own message loop and returns only when the window closes. The timer
        ' therefore reads the window once and closes it so the test can continue.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   Dim main As Form = Application.OpenForms.OfType(Of frmERValidator)().Single()
                                   title = main.Text
                                   schemaShown = Find(Of TextBox)(main, "txtSchema").Text
                                   main.Close()
                               End Sub
        timer.Start()
        frmERValidator.Main()
        Assert.Matches(" - Ver \d+\.\d+\.\d+$", title)
        Assert.Equal(schema, schemaShown)
    End Sub

    <Fact>
    Public Sub ValidFileLeavesDetailsEmpty()
        Using form = Open()
            Fill(form, schema, validInput)
            ' A valid file opens exactly one box and writes no details.
            Assert.Equal(1, Validate(form).Count)
            Assert.Equal("", Find(Of TextBox)(form, "txtErrorDetails").Text)
        End Using
    End Sub

    <Fact>
    Public Sub InvalidFileListsSchemaErrorsOnScreen()
        Using form = Open()
            Fill(form, schema, invalidInput)
            Assert.Equal(1, Validate(form).Count)
            Dim details As String = Find(Of TextBox)(form, "txtErrorDetails").Text
            Assert.Contains("Error: Line No: 4 Position: 17 - ", details)
        End Using
    End Sub

    <Fact>
    Public Sub LogFileGetsOneLinePerMessage()
        Dim log As String = Path.Combine(dir, "errors.txt")
        Using form = Open()
            Fill(form, schema, invalidInput, log)
            ' Answering No to the one box leaves the details box empty, while the log still
            ' receives the messages.
            Assert.Equal(1, Validate(form, DialogResult.No).Count)
            Assert.Equal("", Find(Of TextBox)(form, "txtErrorDetails").Text)
        End Using
        Dim lines As String() = File.ReadAllLines(log)
        ' Two schema errors give two lines, matching the positions traced for the invalid input.
        Assert.Equal(2, lines.Length)
        Assert.Contains("Error: Line No: 4 Position: 17 - ", lines(0))
        Assert.Contains("Error: Line No: 5 Position: 4 - ", lines(1))
    End Sub

    <Fact>
    Public Sub RequiredFieldsStopBeforeReading()
        Dim log As String = Path.Combine(dir, "errors.txt")
        Using form = Open()
            ' An empty schema stops validation and moves focus to the schema browse button. An
            ' empty input then moves focus to the input box.
            Fill(form, "", validInput, log)
            Assert.Equal(1, Validate(form).Count)
            Assert.Same(Find(Of Button)(form, "butChangeSchema"), form.ActiveControl)
            Fill(form, schema, "", log)
            Assert.Equal(1, Validate(form).Count)
            Assert.Same(Find(Of TextBox)(form, "txtInputFile"), form.ActiveControl)
        End Using
        ' The folder is new for each test, so the absence of the file shows that neither stop
        ' wrote the log.
        Assert.False(File.Exists(log))
    End Sub

    <Theory>
    <InlineData("missing.xml")>
    <InlineData("broken.xml")>
    Public Sub UnreadableInputEndsInErrorBox(name As String)
        ' broken.xml ends mid-element so parsing fails, and missing.xml is never written.
        Save("broken.xml", "<Return><PAN>")
        Using form = Open()
            Fill(form, schema, Path.Combine(dir, name))
            ' Only the error box opens, and the wait cursor is restored after the failure.
            Assert.Equal({"norroTor XML Validator - Error"}, Validate(form))
            Assert.Equal(Cursors.Default, form.Cursor)
        End Using
        ' The input is let go, so that it can be mended and saved again.
        Save(name, "<Return/>")
    End Sub

    <Theory>
    <InlineData("butBrowseInput", "txtInputFile", "XML Files (*.xml)", "valid.xml")>
    <InlineData("butChangeSchema", "txtSchema", "XML Schema (*.xsd)", "/tmp/other.xsd")>
    <InlineData("butBrowseOutput", "txtErrorLogFile", "Text Files (*.txt)", "/tmp/new.txt")>
    Public Sub BrowseFillsItsBox(button As String, box As String, filter As String, name As String)
        ' A bare name is taken in the folder that the dialog starts in.
        Registry.LocalMachine.CreateSubKey(Key).SetValue("e-Return File Path", dir)
        Using form = Open()
            Dim filterShown As String = ""
            Dim shown = Answer(Sub() Find(Of Button)(form, button).PerformClick(),
                               Sub(dialog)
                                   ' The first combo box shows the filter and the second takes the
                                   ' file name. Clicking Open returns from the dialog.
                                   Dim combos = dialog.Controls.OfType(Of ComboBox)().ToArray()
                                   filterShown = combos(0).Text
                                   combos(1).Text = name
                                   dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                               End Sub)
            Assert.Equal({"Open"}, shown)
            Assert.Equal(filter, filterShown)
            ' Path.Combine returns a rooted second argument unchanged. So "valid.xml" is expected
            ' inside dir, while "/tmp/new.txt" is expected as is.
            Assert.Equal(Path.Combine(dir, name), Find(Of TextBox)(form, box).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingSavesSchemaForNextStart()
        Using form = Open()
            ' Any path written into the schema box is saved on close and shown again by the next
            ' window.
            Find(Of TextBox)(form, "txtSchema").Text = invalidInput
            form.Close()
        End Using
        Using form = Open()
            Assert.Equal(invalidInput, Find(Of TextBox)(form, "txtSchema").Text)
        End Using
    End Sub

    <Fact>
    Public Sub CloseButtonEndsProgram()
        ' There is no Using because clicking Close is expected to dispose the form itself.
        Dim form = Open()
        Find(Of Button)(form, "butClose").PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub AboutShowsVersionAndClosesWithOkOrEscape()
        Using form = Open()
            Dim about = Find(Of Button)(form, "butAbout")
            Dim version As String = ""
            ' The first opening is closed with OK after the version label is read.
            Answer(Sub() about.PerformClick(), Sub(box)
                                                   version = Find(Of Label)(box, "labVersion").Text
                                                   Find(Of Button)(box, "butOk").PerformClick()
                                               End Sub)
            Assert.Matches("^Version \d+\.\d+\.\d+$", version)
            ' OnKeyDown is protected, so it is called by reflection with Escape. If Escape did not
            ' close the box, this call would never return.
            Dim captions = Answer(Sub() about.PerformClick(), Sub(box) GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Escape)}))
            Assert.Equal({"About norroTor e-Return XML Validator"}, captions)
        End Using
    End Sub

    <Fact>
    Public Sub EditingAPathClearsDetails()
        Using form = Open()
            Dim details = Find(Of TextBox)(form, "txtErrorDetails")
            For Each box In {"txtSchema", "txtInputFile", "txtErrorLogFile"}
                ' details is reset before each box so every edit is checked on its own.
                details.Text = "old"
                Find(Of TextBox)(form, box).Text = "new"
                Assert.Equal("", details.Text)
            Next
        End Using
    End Sub
End Class
