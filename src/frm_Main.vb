' Collects a user's contact details and a symbol issue report, saves the contact fields under a
' per-user registry key and posts the whole report as form-encoded data to a web script. On load,
' the form fills the contact boxes from the registry. In preview mode it turns the manufacturer
' code into its installed name through the catalog INI files, then reads that manufacturer's
' installed date. Code, date and name go to a background worker, which fetches the web date and
' shows a topmost warning when the installed date is older. The catalog folder is found once, at
' construction, from a pointer file under the common application data folder.
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Globalization

Public Class frm_Main

    Dim progdata As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)
    Dim sympointer As String = progdata & "\LanleVel\PSSymbolsPointer.ini"
    ''' <summary>
    ''' Field initializers run before Load, so the catalog path is known when Load needs it. The
    ''' trailing backslash is trimmed because every caller appends "\" itself. A missing pointer
    ''' file or key yields an empty path.
    ''' </summary>
    Dim ps_cadcat As String = ReadINI(sympointer, "PSCatalogsInstalledINI", "PATH", "").TrimEnd("\")
    Public cmdswitch As String = ""

    Private Declare Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' GetPrivateProfileString returns the count of characters copied, so Substring keeps exactly
    ''' that count. A missing key returns sDefault, and an empty default or an empty value gives
    ''' String.Empty. Values are capped by the 256-character buffer.
    ''' </summary>
    Public Function ReadINI(ByVal INIFile As String, ByVal Section As String, ByVal Key As String, ByVal sDefault As String) As String
        Dim SRet As Integer
        Dim StrBuff As New System.Text.StringBuilder(256)
        SRet = GetPrivateProfileString(Section, Key, sDefault, StrBuff, StrBuff.Capacity, INIFile)
        If (SRet > 0) Then Return StrBuff.ToString.Substring(0, SRet) Else Return System.String.Empty
    End Function

    Private Sub renveno_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            'Populate the form with User Information
            Try

                ' OpenSubKey returns Nothing when the key does not exist, so GetValue then throws.
                ' The empty Catch leaves the boxes blank in that case.
                Dim rk As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\LanleVel\Registration", True)
                txtFirstName.Text = rk.GetValue("First Name", "")
                txtLastName.Text = rk.GetValue("Last Name", "")
                txtCompany.Text = rk.GetValue("Company Name", "")
                txtEmail.Text = rk.GetValue("Email Address", "")
                rk.Close()

            Catch
            End Try

            ' The raw code is captured before the box may be replaced by a name. The web query
            ' therefore always uses the code, while the date lookup uses whatever the box holds.
            Dim mfgcode As String = txtMFG.Text
            ' cmdswitch must be set by the caller before Load runs; otherwise the box is left as the
            ' caller filled it.
            If cmdswitch = "/partpreview" Then
                txtMFG.Text = GetName(mfgcode)
            End If

            ' The date is read from the INI section whose name matches the box text, which is the
            ' name in preview mode and the caller's text otherwise.
            txtDate.Text = ReadINI(ps_cadcat & "\" & "PSSymbolsInstalled.ini", txtMFG.Text, "Date", "")
            ' The worker gets the code, the installed date and the name as its argument, as it may
            ' not read the boxes itself; a failure earlier in this Try skips the date read and the
            ' web check.
            BackgroundWorker1.RunWorkerAsync({mfgcode, txtDate.Text, txtMFG.Text})

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Walks the numbered entries 1 to NUMENTRIES under "Installed Manufacturers". Each value names
    ''' a section, and that section's MFG key is compared with the code. For example, with
    ''' NUMENTRIES 3 and a match at entry 2, the loop exits holding entry 2's name. With no match it
    ''' returns "", because name is cleared after every miss. A non-numeric count makes
    ''' Convert.ToInt32 throw into Load's outer Catch, which skips the date read and the worker.
    ''' </summary>
    Private Function GetName(ByVal mfgcode As String) As String

        Dim count As Integer = Convert.ToInt32(ReadINI(ps_cadcat & "\" & "PSSymbolsInstalled.ini", "Installed Manufacturers", "NUMENTRIES", "0"))
        Dim name As String = ""
        For i = 1 To count
            name = ReadINI(ps_cadcat & "\" & "PSSymbolsInstalled.ini", "Installed Manufacturers", CStr(i), "")
            Dim foundmfgcode As String = ReadINI(ps_cadcat & "\" & "PSSymbolsInstalled.ini", name, "MFG", "")
            If foundmfgcode = mfgcode Then
                Exit For
            Else
                name = ""
            End If
        Next
        Return name
    End Function

    ''' <summary>
    ''' Returns "UPDATE REQUIRED" only when the installed calendar day is earlier than the web day.
    ''' It returns "Currently Updated" when the days are equal or the installed day is later. Any
    ''' other outcome gives "": "NA", empty or single-space input, or a parse failure caught below.
    ''' The worker acts on the first result only.
    ''' </summary>
    Function CompareDates(ByVal installeddate As String, ByVal webdate As String) As String

        Try
            If Not webdate = "NA" Then
                If Not webdate = "" Then
                    If Not webdate = " " Then
                        If Not installeddate = "" Then
                            If Not installeddate = " " Then
                                ' Use the invariant culture.
                                Dim culture As CultureInfo = CultureInfo.InvariantCulture
                                ' Create new DateTime objects from strings.
                                Dim oDateInstalled As DateTime = DateTime.Parse(installeddate, culture)
                                ' Both strings are parsed with the invariant culture, so
                                ' month-first text is expected whatever the machine's regional
                                ' settings.
                                Dim oDateWeb As DateTime = DateTime.Parse(webdate, culture)
                                ' Create two local 'expected'-formatted date strings.
                                ' Reformatting to MM/dd/yyyy drops the time of day, so only the
                                ' calendar dates are compared.
                                Dim StrDate1 As String = Format(oDateInstalled, "MM/dd/yyyy")
                                Dim StrDate2 As String = Format(oDateWeb, "MM/dd/yyyy")

                                If installeddate = "" Or webdate = "" Then
                                    Return ""
                                End If

                                ' A result of zero means the same day and a positive result means
                                ' the installed day is later; both count as current.
                                If DateTime.Compare(DateTime.Parse(StrDate1, CultureInfo.InvariantCulture), DateTime.Parse(StrDate2, CultureInfo.InvariantCulture)) = 0 Then
                                    Return "Currently Updated"
                                ElseIf DateTime.Compare(DateTime.Parse(StrDate1, CultureInfo.InvariantCulture), DateTime.Parse(StrDate2, CultureInfo.InvariantCulture)) > 0 Then
                                    Return "Currently Updated"
                                Else
                                    Return "UPDATE REQUIRED"
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch
            Return ""
        End Try
        Return ""

    End Function

    ''' <summary>
    ''' True means at least one of the eight listed boxes is empty. The type, software and issue
    ''' combos and the comments box are not checked.
    ''' </summary>
    Private Function RequiredFields() As Boolean
        If txtFirstName.Text = "" Or txtLastName.Text = "" Or txtCompany.Text = "" Or txtEmail.Text = "" Or txtMFG.Text = "" Or txtCAT.Text = "" Or txtPN.Text = "" Or txtDate.Text = "" Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

        If RequiredFields() = True Then
            MsgBox("You will need to fill out the required fields before continuing.", MsgBoxStyle.Exclamation, "ProjectSymbols")
            Exit Sub
        End If

        Try
            ' The form is hidden first, and SendLog still runs after a failed registry save.
            ' CreateSubKey opens the key if it exists or creates it otherwise.
            Me.Hide()
            Dim tmpKey As RegistryKey
            tmpKey = Registry.CurrentUser.CreateSubKey("Software\LanleVel\Registration", RegistryKeyPermissionCheck.ReadWriteSubTree)
            tmpKey.SetValue("First Name", txtFirstName.Text)
            tmpKey.SetValue("Last Name", txtLastName.Text)
            tmpKey.SetValue("Company Name", txtCompany.Text)
            tmpKey.SetValue("Email Address", txtEmail.Text)
            tmpKey.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
            MsgBox("Unable to save customer information.", MsgBoxStyle.Exclamation, "LanleVel")
        End Try

        SendLog()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub SendLog()
        Try

            ' Each value is escaped with Uri.EscapeDataString so that "&", "=" or spaces typed
            ' into a box cannot split or corrupt the form fields. The keys a to l follow this
            ' fixed order.
            Dim data As String = "a=" & Uri.EscapeDataString(txtFirstName.Text) & _
                "&b=" & Uri.EscapeDataString(txtLastName.Text) & "&c=" & _
                Uri.EscapeDataString(txtCompany.Text) & "&d=" & Uri.EscapeDataString(txtEmail.Text) & _
                "&e=" & Uri.EscapeDataString(txtMFG.Text) & "&f=" & Uri.EscapeDataString(txtCAT.Text) & _
                "&g=" & Uri.EscapeDataString(txtPN.Text) & "&h=" & Uri.EscapeDataString(txtDate.Text) & _
                "&i=" & Uri.EscapeDataString(cboType.Text) & "&j=" & Uri.EscapeDataString(cboSoftware.Text) & _
                "&k=" & Uri.EscapeDataString(cboIssue.Text) & "&l=" & Uri.EscapeDataString(txtComments.Text)

            ' The server's reply is shown as-is. SendLog reaches Me.Close on both the success and
            ' the error path.
            Dim sReturn As String = postPHP("http://www.lanlevel.example/scripts/RenveNo.php", "POST", data)
            MsgBox(sReturn, MsgBoxStyle.Information, "LanleVel")

        Catch ex As Exception
            MsgBox("Error Sending", MsgBoxStyle.Critical, "LanleVel")
        End Try

        Me.Close()
    End Sub

    ''' <summary>
    ''' No return type is declared, so this returns Object. ContentLength is set from the UTF-8 byte
    ''' count, not the character count, which matters for non-ASCII input.
    ''' </summary>
    Public Function postPHP(ByVal url As String, ByVal method As String, ByVal data As String)
        Dim dataStream As Stream = Nothing
        Dim response As WebResponse = Nothing
        Try

            Dim req As WebRequest = WebRequest.Create(url)
            req.Method = method
            Dim byteArray() As Byte = Encoding.UTF8.GetBytes(data)
            req.ContentType = "application/x-www-form-urlencoded"
            req.ContentLength = byteArray.Length
            dataStream = req.GetRequestStream()
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()

            response = req.GetResponse()
            dataStream = response.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            Dim responseFromServer As String = reader.ReadToEnd()
            reader.Close()
            dataStream.Close()
            response.Close()
            Return responseFromServer

        Catch ex As Exception
            ' ErrorToString gives the current error's message. It is matched against the exact
            ' malformed-URI text to show a hint about the missing scheme.
            Dim sError As String = ErrorToString()
            If sError = "Invalid URI: The format of the URI could not be determined." Then
                MsgBox("ERROR! Must have HTTP:// before the URL.")
            Else
                MsgBox(sError)
            End If
            ' On failure the error is shown here, the streams and response are closed and "ERROR"
            ' is returned, so SendLog shows it as the server reply.
            If dataStream IsNot Nothing Then dataStream.Close()
            If response IsNot Nothing Then response.Close()
            Return "ERROR"
        End Try

    End Function

    ''' <summary>
    ''' Sets a 30-second timeout and sends the current Windows credentials. On success it returns
    ''' the whole response body as the web date.
    ''' </summary>
    Shared Function getPHP(ByVal url As String) As String
        Dim respGET As WebResponse = Nothing
        Try
            Dim reqGET As WebRequest = WebRequest.Create(url)
            reqGET.Timeout = 30000
            My.Application.DoEvents()
            reqGET.Credentials = CredentialCache.DefaultCredentials
            respGET = reqGET.GetResponse()
            Dim streamGET As Stream = respGET.GetResponseStream()
            Dim readerGET As StreamReader = New StreamReader(streamGET)
            Dim sGET As String = readerGET.ReadToEnd()

            respGET.Close()
            streamGET.Close()
            readerGET.Close()
            streamGET.Dispose()
            readerGET.Dispose()

            Return (sGET)
        Catch ex As Exception
            MsgBox("Unable to get " & url & ". A firewall may be blocking this connection. Please check with your network administrator to make sure an exception is added to your firewall.", MsgBoxStyle.Critical, "ProjectSymbols")
            MsgBox(ex.ToString, MsgBoxStyle.OkCancel, "Symbol Change Request")
            ' Closing the response closes its stream. An empty result makes CompareDates skip the
            ' out-of-date warning.
            If respGET IsNot Nothing Then respGET.Close()
            Return ""
        End Try
    End Function

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The argument is the three-item array from Load, read by late-bound index: 0 is the code,
        ' 1 the installed date and 2 the display name.
        Dim webdate As String = getPHP("http://www.lanlevel.example/scripts/PMSymGetDate.php?a=" & e.Argument(0))
        If CompareDates(e.Argument(1), webdate) = "UPDATE REQUIRED" Then
            ' The new, never-shown form is made TopMost and used as the message box owner, so the
            ' warning appears above other windows. It is disposed afterwards.
            Dim myform As New Form
            myform.TopMost = True
            MessageBox.Show(myform, "Your symbols for " & e.Argument(2) & " are currently out of date. Please update to the latest (" & webdate & ") using ProjectNotify or our website before reporting an issue.")
            myform.Dispose()
        End If
    End Sub

End Class
