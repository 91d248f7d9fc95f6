Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports MySqlConnector
Imports Xunit

' Each test puts feedback form 1 (type IP) back as it was: Nursing and Pharmacy, which DH01 gives remarks for,
' Billing, which DH01 does not, and Radiology, whose only answer is to a question of type OP.
Public Class DepartmentRemarksTests
    ''' <summary>
    ''' Base address of the running site; Open and Save build every request URL on it.
    ''' </summary>
    Private Const Site As String = "http://127.0.0.1:8089"
    ''' <summary>
    ''' Used only by Execute, which resets the tables and reads back what Save stored without going
    ''' through the page.
    ''' </summary>
    Private Const Database As String = "Server=127.0.0.1;Database=patientfeedback;User ID=pf;Password=pf"
    ''' <summary>
    ''' The cookie container keeps the session cookie from sign-in, so the later Save postback runs
    ''' in the same session as DH01.
    ''' </summary>
    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})

    Public Sub New()
        ' xUnit creates a new instance for each test, so this reset runs before every test.
        ' Deletes go from child tables to parents and inserts from parents down. For type IP and
        ' user DH01 the grid gets two rows. Nursing has questions 1 and 2 and Pharmacy has
        ' question 3. Billing has no PF_GROUP_USER row, and Radiology's only answer is to an OP
        ' question.
        Execute("DELETE FROM PF_GROUP_REMARKS; DELETE FROM PF_GROUP_USER; DELETE FROM PF_FEEDBACK; DELETE FROM PF_QUESTION; DELETE FROM PF_GROUP;
            INSERT INTO PF_GROUP VALUES (1, 'Nursing'), (2, 'Pharmacy'), (3, 'Billing'), (4, 'Radiology');
            INSERT INTO PF_QUESTION VALUES (1, 1, 'IP', 'Were the nurses helpful?'), (2, 1, 'IP', 'Was your call answered?'),
                (3, 2, 'IP', 'Were your medicines explained?'), (4, 3, 'IP', 'Was the bill clear?'), (5, 4, 'OP', 'Was the scan on time?');
            INSERT INTO PF_FEEDBACK VALUES (1, 1, 'Yes'), (1, 2, 'No'), (1, 3, 'Yes'), (1, 4, 'No'), (1, 5, 'Yes');
            INSERT INTO PF_GROUP_USER VALUES (1, 'DH01'), (2, 'DH01'), (4, 'DH01');
            INSERT INTO PF_GROUP_REMARKS VALUES (1, 1, 'Kind staff', 'DH01')")
    End Sub

    Private Shared Function Execute(ByVal sql As String) As String
        Using connection As New MySqlConnection(Database), command As New MySqlCommand(sql, connection)
            connection.Open()
            ' When the query returns no row, ExecuteScalar gives Nothing and Convert.ToString
            ' turns it into an empty string, which the read-only test compares against.
            Return Convert.ToString(command.ExecuteScalar())
        End Using
    End Function

    ' Signs in as DH01 through the sign-in stand-in, which sends the browser on to the page.
    Private Function Open(ByVal query As String) As String
        Dim page As String = "/PF/DepartmentRemarks.aspx?" & query
        ' The page path is escaped so the & inside its query stays within ReturnUrl rather than
        ' becoming a sign-in parameter. HttpClient follows the redirect, so the result is the
        ' page's HTML.
        Return _client.GetStringAsync(Site & "/SignIn.ashx?UserCode=DH01&ReturnUrl=" & Uri.EscapeDataString(page)).Result
    End Function

    ' Clicks a row's Save as the browser does: an asynchronous postback of the form's hidden fields.
    Private Function Save(ByVal query As String, ByVal html As String, ByVal row As String, ByVal remarks As String) As String
        Dim fields As New Dictionary(Of String, String)
        ' Collects the page's hidden fields, such as view state and event validation. The pattern
        ' depends on the name, id, value attribute order as rendered.
        For Each field As Match In Regex.Matches(html, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]+"" value=""([^""]*)""")
            fields(field.Groups(1).Value) = WebUtility.HtmlDecode(field.Groups(2).Value)
        Next
        ' GridView names its first data row ctl02, so ctl03 is the second row, Pharmacy (GR_CODE
        ' 2).
        fields("grdOptions$" & row & "$txtRemrks") = remarks
        fields("grdOptions$" & row & "$btnSave") = "Save"
        ' Names the update panel and the button that triggered it, as the browser's partial
        ' postback does.
        fields("ScriptManager1") = "grdOptions$" & row & "$UpdatePanel1|grdOptions$" & row & "$btnSave"
        fields("__ASYNCPOST") = "true"
        Dim request As New HttpRequestMessage(HttpMethod.Post, Site & "/PF/DepartmentRemarks.aspx?" & query) With {
            .Content = New FormUrlEncodedContent(fields)}
        ' Asks for a partial-page delta response; the scripts the page registers, such as
        ' ShowSuccess();, appear in its text.
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Return _client.SendAsync(request).Result.Content.ReadAsStringAsync().Result
    End Function

    <Fact>
    Public Sub OpeningAFormListsTheUsersAnsweredDepartmentsWithTheirRemarks()
        Dim html As String = Open("FbSlNo=1&Type=IP")
        Assert.Contains("Department Remarks", html)
        Assert.Contains("function ShowSuccess()", html)
        Assert.Contains("function ShowError(title, message)", html)
        ' Nursing shows its seeded remark and Pharmacy an empty box.
        Assert.Matches("<td[^>]*>Nursing</td><td>\s*<textarea[^>]*>\s*Kind staff</textarea>", html)
        Assert.Matches("<td[^>]*>Pharmacy</td><td>\s*<textarea[^>]*>\s*</textarea>", html)
        Assert.DoesNotContain("Billing", html)
        Assert.DoesNotContain("Radiology", html)
        Assert.DoesNotContain("There is no Questions answered.", html)
    End Sub

    <Fact>
    Public Sub SaveStoresTheRemarksAndASecondSaveReplacesThem()
        Dim html As String = Open("FbSlNo=1&Type=IP")
        Assert.Contains("ShowSuccess();", Save("FbSlNo=1&Type=IP", html, "ctl03", "Explained well"))
        Assert.Equal("Explained well DH01", Execute("SELECT CONCAT(REMARKS, ' ', USER_CODE) FROM PF_GROUP_REMARKS WHERE PFB_SLNO = 1 AND GR_CODE = 2"))
        ' Reposts the same stale page. GROUP_CONCAT would show two remarks if a second row were
        ' stored; REPLACE leaves only one.
        Assert.Contains("ShowSuccess();", Save("FbSlNo=1&Type=IP", html, "ctl03", "Explained twice"))
        Assert.Equal("Explained twice", Execute("SELECT GROUP_CONCAT(REMARKS) FROM PF_GROUP_REMARKS WHERE PFB_SLNO = 1 AND GR_CODE = 2"))
    End Sub

    <Fact>
    Public Sub AFormWithNoAnswersOfTheTypeSaysSo()
        ' No question has PF_TYPE OPD, so the query returns no rows.
        Assert.Contains("There is no Questions answered.", Open("FbSlNo=1&Type=OPD"))
    End Sub

    <Fact>
    Public Sub FromTheApprovalPageTheGridIsReadOnly()
        Dim html As String = Open("FbSlNo=1&Type=IP&from=A")
        ' With from=A, both rows' text boxes and Save buttons render disabled. A forced postback
        ' gets a warning and stores nothing.
        Assert.Equal(2, Regex.Matches(html, "<textarea[^>]*disabled=""disabled""").Count)
        Assert.Equal(2, Regex.Matches(html, "<input type=""submit""[^>]*disabled=""disabled""").Count)
        Assert.Contains("ShowError('Warning','Failed to Load Options.');", Save("FbSlNo=1&Type=IP&from=A", html, "ctl03", "Not allowed"))
        Assert.Equal("", Execute("SELECT REMARKS FROM PF_GROUP_REMARKS WHERE PFB_SLNO = 1 AND GR_CODE = 2"))
    End Sub

    <Fact>
    Public Sub WhenLoadingFailsThePageShowsAnErrorAndLogsIt()
        ' The value 1x cannot become a Long. The error is shown on the page and the message is
        ' appended to the site's log, found by a path relative to the test output folder.
        Assert.Contains("ShowError('Error','Failed to Load Options.');", Open("FbSlNo=1x&Type=IP"))
        Dim log As String = Path.Combine(AppContext.BaseDirectory, "../../../../site/App_Data/Error.log")
        Assert.Contains("Conversion from string ""1x"" to type 'Long' is not valid.", File.ReadAllText(log))
    End Sub
End Class
