''' <summary>
''' The page as its users reach it: over HTTP through nginx and fastcgi-mono-server4 (started by
''' run.sh test), against the PostgreSQL database the site uses. Each test works on a module of
''' its own, which it first empties.
''' </summary>
Public Class MandatoryfieldsPageTests
    ''' <summary>
    ''' Each test makes its own HttpClient, whose default handler keeps cookies, so the session set
    ''' at sign-in follows that client's later requests and no others.
    ''' </summary>
    Const Site As String = "http://127.0.0.1:8080"
    ''' <summary>
    ''' The tests seed and read MANDATORYFIELDS and FIELDMASTER directly over this connection,
    ''' independently of the page.
    ''' </summary>
    Const ConnectionString As String = "Host=localhost;Database=mandatoryfields;Username=mandatoryfields;Password=mandatoryfields"

    ''' <summary>Runs the SQL with its values as @p0, @p1 ...; returns each row's columns joined by "|".</summary>
    Private Shared Function Query(sql As String, ParamArray values() As Object) As List(Of String)
        Dim rows As New List(Of String)
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                ' Values bind by position: the first value after the SQL becomes @p0, so one value
                ' can feed both DELETE statements in SetRows.
                For i = 0 To values.Length - 1
                    command.Parameters.AddWithValue("p" & i, values(i))
                Next
                Using reader = command.ExecuteReader()
                    While reader.Read()
                        ' Each column becomes text through ToString, so a NULL column reads as an
                        ' empty string; an unsaved US_CODE gives a row such as "g2|Y|".
                        rows.Add(String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(c) reader(c).ToString())))
                    End While
                End Using
            End Using
        End Using
        Return rows
    End Function

    ''' <summary>Empties the module, then stores its rows, each given as "screen|field|flag".</summary>
    Private Shared Sub SetRows(moduleCode As String, ParamArray rows() As String)
        ' Both tables are emptied for the module so that rows left by earlier runs cannot change
        ' the order, the counts or what Generate finds.
        Query("DELETE FROM MANDATORYFIELDS WHERE MDC_MODULE = @p0; DELETE FROM FIELDMASTER WHERE FM_MODULE = @p0", moduleCode)
        For Each row In rows
            Dim parts = row.Split("|"c)
            ' US_CODE stays NULL until the page saves the row; "S1|f1|Y" becomes screen S1, field
            ' f1, description "Desc f1", flag Y.
            Query("INSERT INTO MANDATORYFIELDS (MDC_MODULE, MDC_SCREEN, MDC_FIELD, MDC_FIELDDESC, MDC_REQ) VALUES (@p0, @p1, @p2, @p3, @p4)", moduleCode, parts(0), parts(1), "Desc " & parts(1), parts(2))
        Next
    End Sub

    Private Shared Function Saved(moduleCode As String) As List(Of String)
        ' Ordering by field code keeps the assertions independent of insertion order.
        Return Query("SELECT MDC_FIELD, MDC_REQ, US_CODE FROM MANDATORYFIELDS WHERE MDC_MODULE = @p0 ORDER BY MDC_FIELD", moduleCode)
    End Function

    ''' <summary>Signs in through the sign-in stand-in and opens the module's page.</summary>
    Private Shared Async Function SignInAndOpen(client As HttpClient, userCode As String, moduleCode As String) As Task(Of String)
        ' The sign-in handler stores the code in the session and redirects to the page; the client
        ' follows the redirect, so the result is the page's HTML for that user.
        Return Await client.GetStringAsync(Site & "/SignIn.axd?UserCode=" & userCode & "&ReturnUrl=" & WebUtility.UrlEncode("/OP/Mandatoryfields.aspx?Module=" & moduleCode))
    End Function

    ''' <summary>
    ''' Posts the page back as the browser does for a click on the target button: every hidden
    ''' field of the form, and "on" for each ticked field's box.
    ''' </summary>
    Private Shared Async Function PostBack(client As HttpClient, moduleCode As String, html As String, target As String, ParamArray tickedFields() As String) As Task(Of String)
        Dim form As New Dictionary(Of String, String)
        ' Every hidden input is copied, including the ASP.NET state fields and each row's
        ' hdnfield, so the server can rebuild the list and tie posted boxes to rows.
        For Each input As Match In Regex.Matches(html, "<input[^>]*type=""hidden""[^>]*>")
            form(Regex.Match(input.Value, "name=""([^""]*)""").Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        form("__EVENTTARGET") = target
        For Each field In tickedFields
            ' The row prefix comes from the hdnfield holding the field code, so field f1 in
            ' rptpat$ctl01$hdnfield posts rptpat$ctl01$chkClose; boxes not posted count as
            ' unticked.
            form(Regex.Match(html, "name=""(rptpat\$ctl\d+\$)hdnfield""[^>]*value=""" & field & """").Groups(1).Value & "chkClose") = "on"
        Next
        Dim response = Await client.PostAsync(Site & "/OP/Mandatoryfields.aspx?Module=" & moduleCode, New FormUrlEncodedContent(form))
        Return Await response.Content.ReadAsStringAsync()
    End Function

    Private Shared Function Labels(html As String) As String
        ' Takes every lblscreen value in page order, headings and field descriptions alike.
        Return String.Join(",", Regex.Matches(html, "id=""lblscreen""[^>]*value='([^']*)'").Select(Function(m) m.Groups(1).Value))
    End Function

    <Fact>
    Public Async Function OpenListsEachScreenUnderItsHeadingTickedWhereMandatory() As Task
        ' Screens are interleaved on insert, so the expected labels show that the page groups each
        ' screen's fields under one heading.
        SetRows("T_OPEN", "S1|f1|Y", "S2|f3|N", "S1|f2|N", "S2|f4|Y")
        Dim html = Await New HttpClient().GetStringAsync(Site & "/OP/Mandatoryfields.aspx?Module=T_OPEN")
        Assert.Equal("S1,Desc f1,Desc f2,S2,Desc f3,Desc f4", Labels(html))
        ' One bold row per screen heading, two here.
        Assert.Equal(2, Regex.Matches(html, "font-weight:bold").Count)
        ' Splits the page at each row marker and keeps the field codes of checked rows; only the
        ' "Y" rows, f1 and f4, qualify.
        Assert.Equal({"f1", "f4"}, html.Split("Selectedrow").Where(Function(row) row.Contains("checked=""checked""")).Select(Function(row) Regex.Match(row, "hdnfield""[^>]*value=""([^""]*)""").Groups(1).Value))
    End Function

    <Fact>
    Public Async Function OpenWithoutModuleShowsAnEmptyList() As Task
        Dim html = Await New HttpClient().GetStringAsync(Site & "/OP/Mandatoryfields.aspx")
        Assert.Equal("", Labels(html))
        Assert.DoesNotContain("ShowError('Error'", html)
    End Function

    <Fact>
    Public Async Function PageCarriesItsScriptAndJQuery() As Task
        Dim client As New HttpClient()
        Dim response = Await client.GetAsync(Site & "/OP/Mandatoryfields.aspx?Module=OP")
        ' Only the part before </head> is searched, so the script and the jQuery tag must be in
        ' the head.
        Dim head = (Await response.Content.ReadAsStringAsync()).Split("</head>")(0)
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Assert.Contains("function ShowError(title, message)", head)
        Assert.Contains("$(document).on('click', '#btclose'", head)
        ' The src is relative to /OP/; dropping "../" gives the path from the site root, which
        ' must be served.
        Dim jquery = Regex.Match(head, "<script src=""\.\./([^""]*jquery[^""]*)""").Groups(1).Value
        Assert.Equal(HttpStatusCode.OK, (Await client.GetAsync(Site & "/" & jquery)).StatusCode)
    End Function

    <Fact>
    Public Async Function UpdateStoresTheTicksWithTheSignedInUser() As Task
        SetRows("T_UPD", "A|f1|N", "A|f2|Y", "B|f3|Y")
        Dim client As New HttpClient()
        Dim html = Await SignInAndOpen(client, "U1", "T_UPD")
        ' f2 was Y but is not ticked, so it must be saved as N; every row gets U1.
        html = Await PostBack(client, "T_UPD", html, "Btupdate", "f1", "f3")
        Assert.Contains("ShowError('Info','Data updated successfully')", html)
        Assert.Equal({"f1|Y|U1", "f2|N|U1", "f3|Y|U1"}, Saved("T_UPD"))
    End Function

    <Fact>
    Public Async Function GenerateAddsTheMissingMasterFieldsUnticked() As Task
        SetRows("T_GEN", "A|g2|Y")
        For Each field In {"A|g1", "A|g2", "B|g3"}
            Dim parts = field.Split("|"c)
            Query("INSERT INTO FIELDMASTER (FM_MODULE, FM_SCREEN, FM_FIELD, FM_FIELDDESC) VALUES (@p0, @p1, @p2, @p3)", "T_GEN", parts(0), parts(1), "Desc " & parts(1))
        Next
        Dim client As New HttpClient()
        Dim html = Await SignInAndOpen(client, "U2", "T_GEN")
        html = Await PostBack(client, "T_GEN", html, "btngenerate")
        Assert.Contains("ShowError('Info','Data saved successfully')", html)
        ' The new g1 follows the existing g2 because rows list in stored order within the screen,
        ' and screen B follows A.
        Assert.Equal("A,Desc g2,Desc g1,B,Desc g3", Labels(html))
        ' g2 keeps its Y and its empty user, since existing rows are left alone; only inserted
        ' rows get N and U2.
        Assert.Equal({"g1|N|U2", "g2|Y|", "g3|N|U2"}, Saved("T_GEN"))
    End Function

    <Fact>
    Public Async Function RefusedUpdateIsLoggedAndReported() As Task
        SetRows("T_FAIL", "A|f1|N")
        Dim log = Path.Combine(AppContext.BaseDirectory, "../../../../src/App_Data/error.log")
        ' The log's length before the request is noted so only text appended during this test is
        ' searched.
        Dim logged = If(File.Exists(log), File.ReadAllText(log).Length, 0)
        Dim client As New HttpClient()
        ' US_CODE holds 20 characters: the database refuses a longer user code.
        Dim html = Await SignInAndOpen(client, New String("X"c, 21), "T_FAIL")
        html = Await PostBack(client, "T_FAIL", html, "Btupdate", "f1")
        Assert.Contains("ShowError('Error','Failed to save data')", html)
        Assert.Contains("Updatemandatoryfields", File.ReadAllText(log).Substring(logged))
        ' The failed transaction is never committed, so f1 keeps N and no user.
        Assert.Equal({"f1|N|"}, Saved("T_FAIL"))
    End Function
End Class
