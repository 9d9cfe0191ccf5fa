' Keeps application-wide state and the helpers the forms share: the build date taken from the file
' version, file paths, cached DataTables, server endpoint paths, session details and permission
' flags. OpenConnectionFile reads the stored config line, has Security check and decode it, and
' probes the server through ValidateAppConfig before it sets globalServerURL and the window icon.
' IsConnectionAvailable and the endpoint paths depend on that URL, so the config must load first.
' JSON array text is turned into DataTables through ConvertJsonToData, which types columns by
' name, and the template builders at the end rely on those typing rules.
Imports System.Text
Imports System.IO
Imports System.Net
Imports System.Globalization
Imports System.Security.Cryptography.X509Certificates
Imports Newtonsoft.Json.Linq
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors

Module MainModule


    ''' <summary>
    ''' Invariant culture, so parsing the version text does not depend on the user's regional
    ''' settings.
    ''' </summary>
    Public provider As CultureInfo = CultureInfo.InvariantCulture
    Public FileProperties As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
    Public fversion As String = FileProperties.FileVersion.ToString().Remove(FileProperties.FileVersion.ToString().Length - 2, 2)
    ''' <summary>
    ''' The first three version parts are read as two-digit year, month and day. These initializers
    ''' run when the module is first touched, so a badly formed version fails there.
    ''' </summary>
    Public dversion As DateTime = DateTime.ParseExact(fversion, "yy.M.d", provider)

    Public fontGothamLight As System.Drawing.Text.PrivateFontCollection
    Public fontGothamRegular As System.Drawing.Text.PrivateFontCollection
    Public fontGothamBold As System.Drawing.Text.PrivateFontCollection

    ' Generic application variables
    Public appconfig As String = Application.StartupPath & "\" & My.Application.Info.AssemblyName & ".config"
    ''' <summary>
    ''' Path to the executable's standard .exe.config file, kept apart from the connection file
    ''' above.
    ''' </summary>
    Public appTheme As String = Application.StartupPath & "\" & My.Application.Info.AssemblyName & ".exe.config"

    ' Global Variables

    Public DataActivitty, DataUsers, DataAppAdmin,
    DataAdmins As DataTable

    Public DataOperators, DataMunicipal, DataBarangay As DataTable

    Public DataSelectOperator As DataTable
    Public DataGameList, DataGameResult, DataPendingResult As DataTable
    Public DataGameSchedule, DataGameLimit, DataGameDraw As DataTable
    Public DataGameSoldout As DataTable


    Public DataAgents, DataForApprovalAgents, DataSelectAgents As DataTable


    Public DataReportTemplate, DataCompanyProfile As DataTable

    Public DataGameBets As DataTable

    Public DataFilterBarangay, DataFilterMunicipal, DataFilterGencoor As DataTable
    Public DataGameSales As DataTable


    Public selectedgame As String = ""
#Region "Global Variable"

    ''' <summary>
    ''' Filled only by OpenConnectionFile after a successful probe. "index.jsp" is appended to it
    ''' directly, so the stored URL must end with a path separator.
    ''' </summary>
    Public globalServerURL As String = ""


    ''' <summary>
    ''' Endpoint paths are relative and carry no leading slash, matching a base URL that ends in a
    ''' separator.
    ''' </summary>
    Public apiCommon As String = "dashboard/xCommon.jsp"
    Public apiLogin As String = "dashboard/xLogin.jsp"

    Public apiAdmin As String = "dashboard/xAdmin.jsp"
    Public apiOperator As String = "dashboard/xOperators.jsp"
    Public apiAgents As String = "dashboard/xAgents.jsp"
    Public apiArea As String = "dashboard/xArea.jsp"

    Public apiGames As String = "dashboard/xGame.jsp"
    Public apiResult As String = "dashboard/xResult.jsp"
    Public apiBets As String = "dashboard/xBets.jsp"
    Public apiReport As String = "dashboard/xReport.jsp"
    Public apiTools As String = "dashboard/xTools.jsp"
    Public apiSales As String = "dashboard/xSales.jsp"


    Public file_PrinterSettings As String = Application.StartupPath + "\" + My.Application.Info.AssemblyName + ".printer"


    ''' <summary>
    ''' Session values stay empty until a login fills them.
    ''' </summary>
    Public globaluserid As String = ""
    Public globalUsername As String = ""
    Public globalSessionid As String = ""
    Public globalFullname As String = ""
    Public globalMobileNumber As String = ""
    Public globalEmailAddress As String = ""

    'Permissions
    '1 
    'Superadmin allowed whole dashboard
    Public globalSuperAdmin As Boolean = False

    '2 Operators
    'Operator Master can add delete edit add game sales agent area 
    Public globalAllowAdd As Boolean = False
    Public globalAllowEdit As Boolean = False
    Public globalAllowDelete As Boolean = False
    Public globalAllowTools As Boolean = False

    Public globalAllowOperator As Boolean = False
    Public globalAllowArea As Boolean = False
    Public globalAllowAgent As Boolean = False
    Public globalAllowGames As Boolean = False
    Public globalAllowDraw As Boolean = False
    Public globalAllowResult As Boolean = False
    Public globalAllowReports As Boolean = False
    Public globalAllowSales As Boolean = False

    Public GlobalMaintainanceMode As Boolean = False
    Public GlobalServerEnvironment As String = ""
    Public GlobalCompanyName As String = ""
    Public GlobalCompanyShortName As String = ""
    Public GlobalCompanyWebsite As String = ""
    Public GlobalCompanyEmail As String = ""
    Public GlobalCompanyMobile As String = ""


    Public ico As Icon

    ''' <summary>
    ''' Reads only the first line of the connection file, and File.OpenText throws if the file is
    ''' missing. Unrecognised text shows a tampering message and returns False. Decoded text of one
    ''' character or less falls through to the function's default of False with no message.
    ''' </summary>
    Public Function OpenConnectionFile() As Boolean

        Dim sr As System.IO.StreamReader = File.OpenText(appconfig)

        Dim holdtext As String = sr.ReadLine()
        sr.Close()

        If Security.isEncryptDES(holdtext, "CONFIG_PASSPHRASE") Then

            Dim serverurl As String = Security.DecryptTripleDES(holdtext, "CONFIG_PASSPHRASE")

            If serverurl.Length > 1 Then

                ' The icon and server URL are stored only after the server answers, so a failed
                ' probe leaves globalServerURL empty.
                If ValidateAppConfig(serverurl) Then
                    ExtractIcon()
                    globalServerURL = serverurl
                    Return True

                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False

                End If
            End If

        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("System has been modified. Please contact system provider", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End If
    End Function

    ''' <summary>
    ''' Imports a connection file chosen by the user. It runs the same decode and probe as
    ''' OpenConnectionFile but shows no messages of its own, and it copies the encoded line as is,
    ''' not the decoded URL.
    ''' </summary>
    Function CreateConnectionFile(location As String) As Boolean

        Dim sr As System.IO.StreamReader = File.OpenText(location)

        Dim holdtext As String = sr.ReadLine()
        sr.Close()

        If Security.isEncryptDES(holdtext, "CONFIG_PASSPHRASE") Then

            Dim serverurl As String = Security.DecryptTripleDES(holdtext, "CONFIG_PASSPHRASE")
            If serverurl.Length > 1 Then

                If ValidateAppConfig(serverurl) Then

                    ' The writer below opens in append mode. Deleting first keeps the file to a
                    ' single line, which is all OpenConnectionFile reads.
                    If File.Exists(appconfig) Then File.Delete(appconfig)

                    Dim sw As StreamWriter = Nothing
                    sw = New StreamWriter(appconfig, True)
                    sw.WriteLine(holdtext)
                    sw.Close()
                    Return True
                Else
                    Return False


                End If
            Else
                Return False

            End If


        Else
            Return False


        End If
    End Function


    ''' <summary>
    ''' Items are added in row order, so item index equals row index and SelectedIndex = i selects
    ''' the matching row. An empty selectedVal selects nothing, and when several rows share the ID
    ''' the last one wins.
    ''' </summary>
    Public Sub LoadToComboBox(data As DataTable, selectedVal As String, columnId As String, columnName As String, comboEdit As ComboBoxEdit)
        comboEdit.Properties.Items.Clear()
        If Not data Is Nothing Then
            If data.Rows.Count > 0 Then
                For i = 0 To data.Rows.Count - 1
                    comboEdit.Properties.Items.Add(data.Rows(i)(columnName).ToString)
                    If selectedVal.Length > 0 Then
                        If data.Rows(i)(columnId).ToString = selectedVal Then

                            comboEdit.SelectedIndex = i
                        End If
                    End If

                Next

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reverse of LoadToComboBox: maps a displayed name back to its ID. The first row with that
    ''' name wins, and the result is "" when data is Nothing or nothing matches.
    ''' </summary>
    Public Function FetchComboBoxID(data As DataTable, selectedVal As String, columnId As String, columnName As String) As String
        Dim id As String = ""
        If Not data Is Nothing Then

            For i = 0 To data.Rows.Count - 1
                If data.Rows(i)(columnName).ToString = selectedVal Then
                    id = data.Rows(i)(columnId).ToString
                    Exit For
                End If
            Next

        End If

        Return id

    End Function
#End Region


    ''' <summary>
    ''' Forces TLS 1.2 and installs the certificate callback for the whole process, then requests
    ''' index.jsp. A malformed URL throws from the Uri constructor before the Try. Any failure,
    ''' including an HTTP error status, which GetResponse raises as WebException, shows a message
    ''' and asks the application to exit. It still returns False to the caller.
    ''' </summary>
    Public Function ValidateAppConfig(url As String) As Boolean
        Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        Dim uri As New Uri(url & "index.jsp")
        Dim request As WebRequest = Net.WebRequest.Create(uri)

        Try
            ' The callback is set before GetResponse so that it applies to this request's TLS
            ' handshake.
            ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate
            ' Get the response.   
            Dim response As WebResponse = request.GetResponse()
            response.Close()
            request = Nothing
            Return True
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("No network connection. Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Takes the icon from the running executable and stores it in ico for DevloadIcons. It is
    ''' called only once the connection has been confirmed.
    ''' </summary>
    Public Sub ExtractIcon()
        ico = Icon.ExtractAssociatedIcon(Application.StartupPath & "\" & My.Application.Info.AssemblyName & ".exe")
    End Sub

    ''' <summary>
    ''' frm is late-bound, so Icon is resolved at run time. An object without that property throws
    ''' there rather than at compile time.
    ''' </summary>
    Public Sub DevloadIcons(frm As Object)
        frm.Icon = ico
    End Sub

    ''' <summary>
    ''' Each collection is created only when its font file exists, so a missing file leaves that
    ''' field Nothing and callers must check it. The medium file is loaded into fontGothamRegular.
    ''' </summary>
    Public Sub LoadCustomFonts()

        Dim pathfontlight As String = System.Windows.Forms.Application.StartupPath & "\Resources\Fonts\font-light.otf"
        Dim pathfontmedium As String = Application.StartupPath & "\Resources\Fonts\font-medium.otf"
        Dim pathfontbold As String = Application.StartupPath & "\Resources\Fonts\font-bold.otf"
        If IO.File.Exists(pathfontlight) Then
            fontGothamLight = New Drawing.Text.PrivateFontCollection
            fontGothamLight.AddFontFile(pathfontlight)
        End If

        If IO.File.Exists(pathfontmedium) Then
            fontGothamRegular = New Drawing.Text.PrivateFontCollection
            fontGothamRegular.AddFontFile(pathfontmedium)
        End If

        If IO.File.Exists(pathfontbold) Then
            fontGothamBold = New Drawing.Text.PrivateFontCollection
            fontGothamBold.AddFontFile(pathfontbold)
        End If


    End Sub

    ''' <summary>
    ''' SelectToken returns Nothing for a missing path, and ToString then throws. For an array token
    ''' the result is JSON text, which is what ConvertJsonToData expects.
    ''' </summary>
    Public Function JsonToken(j As JObject, parameter As String)
        Return j.SelectToken(parameter).ToString()
    End Function

    ''' <summary>
    ''' The same probe as ValidateAppConfig, made against the stored URL but without a message or
    ''' exit, so it can be called at any time after the connection has loaded.
    ''' </summary>
    Public Function IsConnectionAvailable() As Boolean

        Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        Dim uri As New Uri(globalServerURL & "index.jsp")
        Dim request As WebRequest = Net.WebRequest.Create(uri)

        Try
            ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate
            ' Get the response.   
            Dim response As WebResponse = request.GetResponse()
            response.Close()
            request = Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Column names come only from the first element's properties, and every column is untyped
    ''' text. Keys that appear only in later elements are ignored. Only the exact text "[]" is
    ''' treated as empty.
    ''' </summary>
    Public Function createDTFromEntries(content As String) As DataTable

        Dim dt As New DataTable()
        Dim json As JArray

        If content = "[]" Then
            dt = New DataTable

            Return dt

        Else
            json = JArray.Parse(content)
            Dim columns As New ArrayList
            For Each prop As JProperty In json(0)
                dt.Columns.Add(prop.Name)
                columns.Add(prop.Name)
            Next

            For Each item As JToken In json
                Dim vals(columns.Count - 1) As Object
                For i = 0 To columns.Count - 1
                    vals(i) = item(columns(i))
                Next
                dt.Rows.Add(vals)

            Next

        End If

        Return dt

    End Function

    Public Sub XtraMessage(message As String, ico As MessageBoxIcon)
        XtraMessageBox.Show(message, "Message", MessageBoxButtons.OK, ico)
    End Sub
    Public Function CC(m As String)
        Return m.Replace(",", "")
    End Function

    ''' <summary>
    ''' Like createDTFromEntries, but column types are chosen from the names before any rows exist,
    ''' which is the only time DataType may be changed. The Boolean test runs after the Double test,
    ''' so a name matching both, such as "totalactive", ends up Boolean.
    ''' </summary>
    Public Function ConvertJsonToData(content As String) As DataTable

        Dim dt As New DataTable()
        Dim json As JArray

        If content = "[]" Then
            dt = New DataTable
            Return dt
        Else
            json = JArray.Parse(content)
            Dim columns As New ArrayList
            For Each prop As JProperty In json(0)
                dt.Columns.Add(prop.Name)
                If prop.Name.Contains("amount") Or prop.Name.Contains("total") Or
                         prop.Name = "straight" Or
                         prop.Name = "rumble" Or
                        prop.Name = "winstraight" Or
                         prop.Name = "winrumble" Or
                        prop.Name = "straightwin" Or
                         prop.Name = "rumblewin" Or
                        prop.Name = "minbet" Or
                         prop.Name = "maxbet" Or
                        prop.Name = "straightlimit" Or
                         prop.Name = "rumblelimit" Or
                        prop.Name = "share" Or
                         prop.Name = "remittance" Or
                        prop.Name = "profit" Then
                    dt.Columns(prop.Name).DataType = Type.GetType("System.Double")

                End If

                If prop.Name = "superadmin" Or prop.Name = "operatoradmin" Or
                    prop.Name.Contains("allow") Or
                        prop.Name.Contains("enable") Or
                         prop.Name.Contains("disable") Or
                         prop.Name.Contains("available") Or
                        prop.Name.Contains("spillover") Or
                        prop.Name.Contains("active") Or
                        prop.Name = "blocked" Then
                    dt.Columns(prop.Name).DataType = Type.GetType("System.Boolean")

                End If

                columns.Add(prop.Name)
            Next

            For Each item As JToken In json
                Dim vals(columns.Count - 1) As Object
                For i = 0 To columns.Count - 1
                    ' Every value is turned into trimmed text and left for the typed column to
                    ' convert. A missing key or a null is "" in a text column and DBNull in a typed one.
                    Dim v As JToken = item(columns(i))
                    vals(i) = If(v Is Nothing OrElse v.Type = JTokenType.Null, If(dt.Columns(columns(i)).DataType Is GetType(String), "", DBNull.Value), v.ToString.TrimEnd())

                Next
                dt.Rows.Add(vals)

            Next

        End If

        Return dt

    End Function
    ''' <summary>
    ''' Row.Delete removes rows in the Added state at once and only marks other rows until
    ''' AcceptChanges. The same table instance is returned, changed in place.
    ''' </summary>
    Public Function DeleteJsonData(tabledata As DataTable, query As String)


        Dim rows() As DataRow
        rows = tabledata.Select(query)

        For Each row As DataRow In rows
            row.Delete()
        Next
        Return tabledata


    End Function

    ''' <summary>
    ''' Appends rows and never updates existing ones. Every key of the first JSON element must
    ''' already be a column of tabledata, or the row indexer throws.
    ''' </summary>
    Public Function UpdateJsonData(tabledata As DataTable, content As String) As DataTable

        Dim json As JArray
        If content = "[]" Then
            Return tabledata
        Else
            json = JArray.Parse(content)
            Dim columns As New ArrayList
            For Each prop As JProperty In json(0)
                columns.Add(prop.Name)
            Next

            For Each item As JToken In json
                Dim newItem As DataRow = tabledata.NewRow
                For i = 0 To columns.Count - 1
                    newItem(columns(i)) = item(columns(i))
                Next
                tabledata.Rows.Add(newItem)

            Next
            Return tabledata
        End If


    End Function

    ''' <summary>
    ''' Clone copies the schema without rows, so the listed columns can be retyped to Double while
    ''' the clone is still empty. ImportRow then converts each value, and names not found in the
    ''' table are ignored.
    ''' </summary>
    Public Function ConvertCurrencyColumn(column As ArrayList, table As DataTable) As DataTable
        Dim clonedtable As DataTable
        clonedtable = table.Clone()

        For Each col In column
            For Each item In clonedtable.Columns
                If item.ToString = col.ToString Then
                    clonedtable.Columns(item.ToString).DataType = Type.GetType("System.Double")
                End If
            Next
        Next

        For Each row As DataRow In table.Rows
            clonedtable.ImportRow(row)
        Next

        Return clonedtable

    End Function


    ''' <summary>
    ''' Returns the field from the last row matching the filter, or "" when the table is Nothing,
    ''' empty or unmatched. IndexOf only finds the same row again in its own table.
    ''' </summary>
    Public Function getTableFieldInfo(table As DataTable, query As String, fieldname As String)
        Dim val As String = ""
        If Not table Is Nothing Then
            If table.Rows.Count > 0 Then
                Dim rows() As DataRow
                rows = table.Select(query)
                For Each row As DataRow In rows
                    Dim index As Integer = row.Table.Rows.IndexOf(row)
                    val = table.Rows(index)(fieldname).ToString
                Next

            End If
        End If
        Return val
    End Function

    ''' <summary>
    ''' Keeps every character not in the list, in the same order. For example "a/b?c" becomes "abc".
    ''' </summary>
    Public Function RemoveFilenameCharacter(str As String)

        Dim invalidchars() As Char = "!@#$%^&*+={}|[]\:;'<>?/".ToCharArray()


        Dim iobj As New System.Text.StringBuilder()

        For Each c As Char In str
            If Array.IndexOf(invalidchars, c) = -1 Then
                iobj.Append(c)

            End If

        Next

        Return iobj.ToString()

    End Function

    ''' <summary>
    ''' CRLF is replaced before lone CR and LF, so "a" &amp; vbCrLf &amp; "b" gives "a&lt;br/&gt;b"
    ''' and not two breaks.
    ''' </summary>
    Public Function ConvertToHtml(text As String) As String
        text = text.Replace(vbCr & vbLf, "<br/>")
        text = text.Replace(vbLf, "<br/>")
        text = text.Replace(vbCr, "<br/>")
        text = text.Replace(Environment.NewLine, "<br/>")
        Return text
    End Function

    ''' <summary>
    ''' If showing the wait form fails, any open splash form is closed instead and the caller
    ''' carries on.
    ''' </summary>
    Public Sub showLoading()
        Try
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(GetType(WaitForm1), True, True)
        Catch ex As Exception
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
        End Try

    End Sub

    ''' <summary>
    ''' Errors are swallowed, so this can be called when no wait form is open.
    ''' </summary>
    Public Sub hideLoading()
        Try
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Uses the current culture, so the month name follows the user's language settings.
    ''' </summary>
    Public Function ProperDate(d As DateTime)
        Return d.ToString("MMMM dd, yyyy")
    End Function
    ''' <summary>
    ''' Fixed-width text, "yyyy-MM-dd" with a 24-hour "HH" in ConvertTime, independent of user
    ''' display settings.
    ''' </summary>
    Public Function ConvertDate(d As DateTime)
        Return d.ToString("yyyy-MM-dd")
    End Function
    Public Function ConvertTime(d As DateTime)
        Return d.ToString("HH:mm:ss")
    End Function


    ''' <summary>
    ''' A one-row schedule template, built through ConvertJsonToData so that the same typing rules
    ''' apply. None of these names match those rules, so every column, sequence included, is text.
    ''' </summary>
    Public Function JsonFormatSchedule()
        Dim j As JObject = JObject.Parse("{""data"": [{" &
                              """sequence"": 1," &
                              """drawname"":""""," &
                              """cutoffbegin"":""""," &
                              """cutoffend"":""""" &
                              "}] }")
        Return ConvertJsonToData(JsonToken(j, "data"))

    End Function

    ''' <summary>
    ''' "straight" and "rumble" are on the Double list in ConvertJsonToData, so they become numeric
    ''' columns while combination stays text.
    ''' </summary>
    Public Function JsonFormatGameLimit()
        Dim j As JObject = JObject.Parse("{""data"": [{" &
                            """combination"": """"," &
                            """straight"":0," &
                            """rumble"":0" &
                            "}] }")
        Return ConvertJsonToData(JsonToken(j, "data"))


    End Function

    Public Function JsonFormatGameSoldout()
        Dim j As JObject = JObject.Parse("{""data"": [{" &
                                                      """combination"": """"" &
                                                      "}] }")
        Return ConvertJsonToData(JsonToken(j, "data"))
    End Function

    ''' <summary>
    ''' A one-row, one-column table with a message, for display in place of empty results.
    ''' </summary>
    Public Function NoDataRecords() As DataTable
        Dim j As JObject = JObject.Parse("{""data"": [{" &
                                                      """Message"": ""No record found!""" &
                                                      "}]}")
        Return ConvertJsonToData(JsonToken(j, "data"))
    End Function

    ''' <summary>
    ''' Accepts the server certificate only when TLS reports no policy errors.
    ''' </summary>
    Public Function ValidateRemoteCertificate(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function


End Module
