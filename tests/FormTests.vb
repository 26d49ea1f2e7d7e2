''' <summary>
''' Each test writes its own catalog and points the form at it, and puts the pointer file back as
''' it found it.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' The form reads this shared pointer file to find its catalog folder, so each test rewrites it
    ''' and puts the old contents back in Dispose.
    ''' </summary>
    Shared ReadOnly Pointer As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "LanleVel", "PSSymbolsPointer.ini")
    ''' <summary>
    ''' Field initializers run before the constructor body, so this captures the pointer file before
    ''' it is overwritten; Nothing means no file existed, and Dispose then deletes the file instead
    ''' of restoring it.
    ''' </summary>
    ReadOnly saved As String = If(File.Exists(Pointer), File.ReadAllText(Pointer), Nothing)
    ''' <summary>
    ''' A random name gives each test instance its own empty folder, and it already exists when the
    ''' constructor writes the catalog into it.
    ''' </summary>
    ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub New()
        ' The catalog has three entries; the start test expects code SM2 to resolve to SECOND
        ' MAKER with date 05/06/2026, so the mixed-case section name and the spaced "mfg = SM2"
        ' key check that lookup tolerates case and spacing.
        File.WriteAllText(Path.Combine(folder, "PSSymbolsInstalled.ini"),
            "[Installed Manufacturers]" & vbCrLf & "NUMENTRIES=3" & vbCrLf & "1=FIRST MAKER" & vbCrLf & "2=SECOND MAKER" & vbCrLf & "3=OLD MAKER" & vbCrLf &
            "[OLD MAKER]" & vbCrLf & "MFG=ACM" & vbCrLf & "Date=01/02/2026" & vbCrLf &
            "[FIRST MAKER]" & vbCrLf & "MFG=FM1" & vbCrLf & "Date=01/02/2026" & vbCrLf &
            "[Second Maker]" & vbCrLf & "mfg = SM2" & vbCrLf & "DATE=05/06/2026" & vbCrLf)
        Directory.CreateDirectory(Path.GetDirectoryName(Pointer))
        ' The path ends with a backslash, so the catalog file name can be joined straight onto it.
        File.WriteAllText(Pointer, "[PSCatalogsInstalledINI]" & vbCrLf & "PATH=" & folder & "\" & vbCrLf)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If saved Is Nothing Then File.Delete(Pointer) Else File.WriteAllText(Pointer, saved)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>Makes the form as its caller does and shows it, which runs Load.</summary>
    Shared Function Shown(ByVal cmdswitch As String, ByVal mfg As String) As frm_Main
        ' Both values are set before Show because Show raises Load, and Load reads them.
        Dim form As New frm_Main
        form.cmdswitch = cmdswitch
        form.txtMFG.Text = mfg
        form.Show()
        Return form
    End Function

    ''' <summary>Runs act while a timer on this thread closes each message box it shows; returns their captions.</summary>
    Shared Function Answering(ByVal act As Action) As List(Of String)
        Dim captions As New List(Of String)
        ' A Windows Forms timer ticks on this thread, and a modal message box keeps pumping
        ' messages, so Tick can run while act is still blocked inside the box.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' Every open form other than frm_Main counts as a box; ToList takes a snapshot so
                ' closing a box does not change the collection being enumerated.
                For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) Not TypeOf f Is frm_Main).ToList()
                    captions.Add(box.Text)
                    box.Close()
                Next
            End Sub
        timer.Start()
        act()
        ' Disposing the timer stops it, so it cannot close forms in later tests.
        timer.Dispose()
        Return captions
    End Function

    <Fact>
    Public Sub StartShowsTheManufacturersNameCatalogPartAndInstalledDate()
        Dim texts() As String = Nothing
        ' Run blocks until the main form closes, so this timer waits for the form to appear, stops
        ' itself so it reads only once, copies the texts and closes the form, which lets Run
        ' return.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim form = Application.OpenForms.OfType(Of frm_Main).LastOrDefault()
                If form Is Nothing Then Return
                timer.Stop()
                texts = {form.txtMFG.Text, form.txtCAT.Text, form.txtPN.Text, form.txtDate.Text}
                form.Close()
            End Sub
        timer.Start()
        ' The arguments are the switch, a manufacturer code, a catalog and a part number; code SM2
        ' must come back as its catalog name and date.
        Call New Global.renveno.My.MyApplication().Run({"/partpreview", "SM2", "CAT-9", "PN-4"})
        Assert.Equal({"SECOND MAKER", "CAT-9", "PN-4", "05/06/2026"}, texts)
    End Sub

    <Fact>
    Public Sub LoadFillsTheContactDetailsFromTheRegistry()
        ' This writes to the real current-user registry, and the values are left there after the
        ' test.
        Dim key = Registry.CurrentUser.CreateSubKey("Software\LanleVel\Registration")
        key.SetValue("First Name", "ADA")
        key.SetValue("Last Name", "LOVELACE")
        key.SetValue("Company Name", "ENGINES LTD")
        key.SetValue("Email Address", "ADA@ENGINES.TEST")
        key.Close()
        Dim form = Shown("/partpreview", "FM1")
        Assert.Equal({"ADA", "LOVELACE", "ENGINES LTD", "ADA@ENGINES.TEST"}, {form.txtFirstName.Text, form.txtLastName.Text, form.txtCompany.Text, form.txtEmail.Text})
        form.Close()
    End Sub

    <Fact>
    Public Sub AnUnknownCodeLeavesNameAndDateEmptyAndWithoutPartPreviewTheBoxIsTheName()
        ' With /partpreview the box holds a code, and XX9 matches no entry, so the name and date
        ' stay empty; with no switch the box holds a name, and its date is filled in.
        Dim unknown = Shown("/partpreview", "XX9")
        Assert.Equal({"", ""}, {unknown.txtMFG.Text, unknown.txtDate.Text})
        unknown.Close()
        Dim named = Shown("", "FIRST MAKER")
        Assert.Equal({"FIRST MAKER", "01/02/2026"}, {named.txtMFG.Text, named.txtDate.Text})
        named.Close()
    End Sub

    <Fact>
    Public Sub CancelClosesTheForm()
        Dim form = Shown("/partpreview", "FM1")
        form.btnCancel.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub LoadWarnsWhenTheWebHasANewerCatalog()
        ' The stand-in's dates.ini has ACM at 12/01/2026, newer than this catalog's.
        Dim form = Shown("/partpreview", "ACM")
        Dim boxes As New List(Of Form)
        Dim until = Now.AddSeconds(30)
        ' The warning comes from a web check, so it may show up late; the loop pumps messages and
        ' polls for up to 30 seconds until some other form opens.
        Do Until boxes.Count > 0 OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            boxes = Application.OpenForms.Cast(Of Form).Where(Function(f) Not TypeOf f Is frm_Main).ToList()
        Loop
        ' Each box is closed through Invoke so that Close runs on the thread that owns that box.
        boxes.ForEach(Sub(box) box.Invoke(Sub() box.Close()))
        form.Close()
        Assert.Equal({""}, boxes.Select(Function(box) box.Text))
    End Sub

    <Fact>
    Public Sub CompareDatesWarnsOnlyWhenTheWebDateIsALaterDay()
        Dim form As New frm_Main
        ' The second date is the web date; only a later day gives UPDATE REQUIRED, so 02/01/2020
        ' 18:30 against 02/01/2020 counts as current, and NA, empty or unparsable input gives an
        ' empty result.
        Assert.Equal("UPDATE REQUIRED", form.CompareDates("01/15/2020", "02/01/2020"))
        Assert.Equal("Currently Updated", form.CompareDates("02/01/2020 18:30", "02/01/2020"))
        Assert.Equal("Currently Updated", form.CompareDates("03/01/2020", "02/01/2020"))
        Assert.Equal("", form.CompareDates("01/15/2020", "NA"))
        Assert.Equal("", form.CompareDates("", "02/01/2020"))
        Assert.Equal("", form.CompareDates("not a date", "02/01/2020"))
    End Sub

    <Fact>
    Public Sub SendPostsTheReportAndSavesTheContactDetailsButNotWithARequiredFieldEmpty()
        Dim reports = Environment.GetEnvironmentVariable("LANLEVEL_REPORTS")
        Dim before = If(File.Exists(reports), File.ReadAllLines(reports).Length, 0)
        Dim form = Shown("/partpreview", "FM1")
        ' The email is blank on the first click; the ampersands and ß check that the values reach
        ' the report unchanged.
        Dim typed = {"GRACE", "HOPPER", "NAVY & CO", "", "FIRST MAKER", "CAT-1", "PN-7", "01/02/2026", "3D", "", "", "Fit=wrong & size: ß"}
        Dim boxes = {form.txtFirstName, form.txtLastName, form.txtCompany, form.txtEmail, form.txtMFG, form.txtCAT, form.txtPN, form.txtDate, form.cboType, form.cboSoftware, form.cboIssue, form.txtComments}
        For i = 0 To boxes.Length - 1
            boxes(i).Text = typed(i)
        Next
        ' With the email empty, only a ProjectSymbols box appears, no report line is written, and
        ' the form stays open.
        Assert.Equal({"ProjectSymbols"}, Answering(Sub() form.btnSend.PerformClick()))
        Assert.Equal(before, If(File.Exists(reports), File.ReadAllLines(reports).Length, 0))
        Assert.True(form.Visible)

        typed(3) = "GRACE@NAVY.TEST"
        form.txtEmail.Text = typed(3)
        Assert.Equal({"LanleVel"}, Answering(Sub() form.btnSend.PerformClick()))
        Dim lines = File.ReadAllLines(reports)
        Assert.Equal(before + 1, lines.Length)
        Dim report = New Web.Script.Serialization.JavaScriptSerializer().Deserialize(Of Dictionary(Of String, String))(lines.Last())
        ' The report is a JSON object whose keys a to l hold the twelve fields in the order of the
        ' boxes.
        Assert.Equal(typed, "abcdefghijkl".Select(Function(field) report(field)))
        Dim key = Registry.CurrentUser.OpenSubKey("Software\LanleVel\Registration")
        Assert.Equal(typed.Take(4).ToArray(), {"First Name", "Last Name", "Company Name", "Email Address"}.Select(Function(name) CStr(key.GetValue(name))))
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub WithNoServerAnsweringGetPhpShowsWhyAndPostPhpReturnsError()
        Dim proxy = Net.WebRequest.DefaultWebProxy
        ' Every request goes through a proxy at local port 9, which does not answer, so both calls
        ' take their failure paths.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        Try
            Dim got As String = Nothing
            ' On failure getPHP shows two boxes, the second captioned Symbol Change Request, and
            ' returns an empty string; postPHP shows one box and returns ERROR.
            Assert.Equal({"ProjectSymbols", "Symbol Change Request"}, Answering(Sub() got = frm_Main.getPHP("http://www.lanlevel.example/scripts/PMSymGetDate.php?a=ACM")))
            Assert.Equal("", got)
            Assert.Single(Answering(Sub() got = New frm_Main().postPHP("http://www.lanlevel.example/scripts/RenveNo.php", "POST", "a=1")))
            Assert.Equal("ERROR", got)
        Finally
            ' The default proxy is global, so it is restored even when an assertion fails.
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

End Class
