''' <summary>
''' Each test writes its own catalog and points the form at it, and puts the pointer file back as
''' it found it.
''' </summary>
Public Class FormTests
    Implements IDisposable

    Shared ReadOnly Pointer As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "LanleVel", "PSSymbolsPointer.ini")
    ReadOnly saved As String = If(File.Exists(Pointer), File.ReadAllText(Pointer), Nothing)
    ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub New()
        File.WriteAllText(Path.Combine(folder, "PSSymbolsInstalled.ini"),
            "[Installed Manufacturers]" & vbCrLf & "NUMENTRIES=2" & vbCrLf & "1=FIRST MAKER" & vbCrLf & "2=SECOND MAKER" & vbCrLf &
            "[FIRST MAKER]" & vbCrLf & "MFG=FM1" & vbCrLf & "Date=01/02/2026" & vbCrLf &
            "[Second Maker]" & vbCrLf & "mfg = SM2" & vbCrLf & "DATE=05/06/2026" & vbCrLf)
        Directory.CreateDirectory(Path.GetDirectoryName(Pointer))
        File.WriteAllText(Pointer, "[PSCatalogsInstalledINI]" & vbCrLf & "PATH=" & folder & "\" & vbCrLf)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If saved Is Nothing Then File.Delete(Pointer) Else File.WriteAllText(Pointer, saved)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>Makes the form as its caller does and shows it, which runs Load.</summary>
    Shared Function Shown(ByVal s As String, ByVal mfg As String) As frm_Main
        Dim form As New frm_Main
        form.s = s
        form.txtMFG.Text = mfg
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub StartShowsTheManufacturersNameCatalogPartAndInstalledDate()
        Dim texts() As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim form = Application.OpenForms.OfType(Of frm_Main).FirstOrDefault()
                If form Is Nothing Then Return
                timer.Stop()
                texts = {form.txtMFG.Text, form.txtCAT.Text, form.txtPN.Text, form.txtDate.Text}
                form.Close()
            End Sub
        timer.Start()
        Call New Global.renveno.My.MyApplication().Run({"/partpreview", "SM2", "CAT-9", "PN-4"})
        Assert.Equal({"SECOND MAKER", "CAT-9", "PN-4", "05/06/2026"}, texts)
    End Sub

    <Fact>
    Public Sub LoadFillsTheContactDetailsFromTheRegistry()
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

End Class
