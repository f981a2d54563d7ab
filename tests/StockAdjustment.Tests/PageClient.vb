Imports System.IO
Imports System.Net
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A browser's part in the tests: signs in through the sign-in stand-in, opens the page, posts
''' it back with its form's fields as a browser does, and calls its page methods.
''' </summary>
Public Class PageClient

    Public Shared ReadOnly Site As String = If(Environment.GetEnvironmentVariable("STOCKADJ_URL"), "http://127.0.0.1:8080")
    Public Const PagePath As String = "/Indent/StockAdjustment.aspx"
    Private Shared ReadOnly Loaded As Boolean = LoadSampleData()

    Private ReadOnly _http As HttpClient
    Public Property Html As String = ""
    Public ReadOnly Property Fields As New Dictionary(Of String, String)

    Public Sub New()
        Dim unused = Loaded
        _http = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = True}) With {.BaseAddress = New Uri(Site)}
    End Sub

    ''' <summary>The schema and the sample data, loaded once per run, so every run starts alike.</summary>
    Private Shared Function LoadSampleData() As Boolean
        Dim top As String = AppContext.BaseDirectory
        Do Until File.Exists(Path.Combine(top, "stubs", "sample-data.sql"))
            top = Path.GetDirectoryName(top)
        Loop
        Execute(File.ReadAllText(Path.Combine(top, "src", "Database", "schema.sql")) & File.ReadAllText(Path.Combine(top, "stubs", "sample-data.sql")))
        Return True
    End Function

    Public Shared Function Query(sql As String, ParamArray values() As Object) As DataTable
        Using connection As New NpgsqlConnection("Host=127.0.0.1;Database=stockadj;Username=stockadj;Password=stockadj"), command As New NpgsqlCommand(sql, connection)
            For Each item In values
                command.Parameters.Add(New NpgsqlParameter With {.Value = item})
            Next
            connection.Open()
            Dim table As New DataTable
            table.Load(command.ExecuteReader())
            Return table
        End Using
    End Function

    Public Shared Sub Execute(sql As String, ParamArray values() As Object)
        Query(sql, values)
    End Sub

    Public Function SignIn(userCode As String, outletCode As String) As PageClient
        Post("/SignIn.aspx", New Dictionary(Of String, String) From {{"UserCode", userCode}, {"OutletCode", outletCode}})
        Return Me
    End Function

    Public Function Open(Optional query As String = "") As PageClient
        Return Read(_http.GetAsync(PagePath & query).Result)
    End Function

    ''' <summary>Posts the page back with its current fields, the changes given, and the control that posts.</summary>
    Public Function PostBack(changes As Dictionary(Of String, String), Optional button As String = Nothing, Optional eventTarget As String = "") As PageClient
        Dim form As New Dictionary(Of String, String)(Fields)
        form("__EVENTTARGET") = eventTarget
        For Each change In changes
            form(FieldName(change.Key)) = change.Value
        Next
        If button IsNot Nothing Then
            Dim name = FieldName(button)
            If Regex.IsMatch(Html, "type=""image""[^>]*name=""" & Regex.Escape(name) & """|name=""" & Regex.Escape(name) & """[^>]*type=""image""") Then
                form(name & ".x") = "5"
                form(name & ".y") = "5"
            Else
                form(name) = "x"
            End If
        End If
        Return Post(PagePath, form)
    End Function

    ''' <summary>
    ''' The form's name of a control, given its ID or the end of its name ("txt_Item", "ctl01$hidBatch"):
    ''' the last such control on the page, in the repeater "within" when one is named.
    ''' </summary>
    Public Function FieldName(idOrEnd As String, Optional within As String = "") As String
        If Fields.ContainsKey(idOrEnd) Then Return idOrEnd
        Dim found = Regex.Matches(Html, "name=""(" & within & "[^""]*\$" & Regex.Escape(idOrEnd) & ")""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).Distinct().ToList()
        If found.Count = 0 Then Return idOrEnd
        Return found.Last()
    End Function

    ''' <summary>The entry row's field of that ID (the grid's footer).</summary>
    Public Function Entry(id As String) As String
        Return FieldName(id, "RptrStoreRequestTable")
    End Function

    ''' <summary>The entry row as the page's script fills it when a batch row of BindBatch is chosen.</summary>
    Public Function ChooseBatch(itemCode As String, batch As String, Optional days As Integer = 0) As Dictionary(Of String, String)
        Dim list = CallMethod("BindBatch", "{""itemCode"":""" & itemCode & """,""dayVal"":" & days & "}")
        Dim row = list.Split("onclick='getItemDetails(this);'").First(Function(part) part.Contains("id='hdn_batch' value='" & batch & "'"))
        Dim hidden = Regex.Matches(row, "id='([^']*)' value='([^']*)'").Cast(Of Match)().ToDictionary(Function(m) m.Groups(1).Value, Function(m) WebUtility.HtmlDecode(m.Groups(2).Value))
        Dim map As New Dictionary(Of String, String) From {
            {"txt_ItemAlias", itemCode}, {"txt_Item", "hdn_itc_Desc"}, {"hdnFooterMedCode", "hdn_it_code"}, {"txt_batch", "hdn_batch"}, {"hidnewbatch", "hdn_batch"},
            {"txt_qoh", "hdn_qoh"}, {"txt_looseQty", "hdn_itnLooseqty"}, {"txt_Store", "hdn_Storename"}, {"hidStoreCode", "hdn_Storevalue"},
            {"hidFooterdoctype", "hdn_itcDoctypeval"}, {"hidFooterdocno", "hdn_itcdocnoval"}, {"hidFooteritcslno", "hdn_itcSlno"}, {"hidDocdt", "hdn_itdDocdt"},
            {"hidnewexpiry", "hdnexpdate"}, {"hidnewpurrate", "hdnpurrate"}, {"hidnewmrp", "hdnmrp"}, {"hidnewOrgMrp", "hdnmrp"}, {"hidPurtype", "hdn_purtype"},
            {"hidMrptype", "hdn_mrptype"}, {"hidstrip", "hdn_strip"}, {"hidpack", "hdn_pack"}, {"hidnewsupplier", "hdnsupcode"}, {"htditemtxcode", "hdntxcodeval"},
            {"txtTax", "hdntxdescval"}, {"hdnItcNew", "hdnITC_NEW"}, {"hdnFooterITNQOH", "hdnITN_QOH"}, {"hdnFooterITNLQOH", "hdnITN_LOSSE"}}
        Dim found As String = Nothing
        Return map.ToDictionary(Function(m) Entry(m.Key), Function(m) If(hidden.TryGetValue(m.Value, found), found, m.Value))
    End Function

    ''' <summary>Chooses the batch, enters the counted stock and adds the line (the entry row's Add).</summary>
    Public Function AddLine(itemCode As String, batch As String, physical As String, Optional loose As String = "", Optional remarks As String = "") As PageClient
        Dim entryRow = ChooseBatch(itemCode, batch)
        entryRow(Entry("txt_phystock")) = physical
        entryRow(Entry("txt_looseqtock")) = loose
        entryRow(Entry("txt_Remarks")) = remarks
        Return PostBack(entryRow, Entry("StoreReqImagebtnAdd"))
    End Function

    ''' <summary>The grid lines' values of the hidden field with that ID, in line order.</summary>
    Public Function Lines(id As String) As List(Of String)
        Return Fields.Where(Function(f) f.Key.StartsWith("RptrStoreRequestTable$") AndAlso f.Key.EndsWith("$" & id)).Select(Function(f) f.Value).ToList()
    End Function

    ''' <summary>Calls a page method as the page's script does and returns its answer ("d").</summary>
    Public Function CallMethod(method As String, json As String) As String
        Dim content As New StringContent(json, System.Text.Encoding.UTF8, "application/json")
        Dim answer = _http.PostAsync(PagePath & "/" & method, content).Result
        Dim body = answer.Content.ReadAsStringAsync().Result
        Assert.True(answer.IsSuccessStatusCode, body)
        Return System.Text.Json.JsonDocument.Parse(body).RootElement.GetProperty("d").ToString()
    End Function

    Private Function Post(url As String, form As Dictionary(Of String, String)) As PageClient
        Return Read(_http.PostAsync(url, New FormUrlEncodedContent(form)).Result)
    End Function

    Private Function Read(answer As HttpResponseMessage) As PageClient
        Html = answer.Content.ReadAsStringAsync().Result
        Assert.True(answer.IsSuccessStatusCode, Html)
        Fields.Clear()
        For Each tag As Match In Regex.Matches(Html, "<input\b[^>]*>", RegexOptions.IgnoreCase)
            Dim name = Attribute(tag.Value, "name")
            Dim type = Attribute(tag.Value, "type").ToLowerInvariant()
            If name <> "" AndAlso type <> "submit" AndAlso type <> "image" AndAlso type <> "button" Then Fields(name) = WebUtility.HtmlDecode(Attribute(tag.Value, "value"))
        Next
        For Each tag As Match In Regex.Matches(Html, "<select\b[^>]*name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim selected = Regex.Match(tag.Groups(2).Value, "<option[^>]*selected[^>]*>")
            Fields(tag.Groups(1).Value) = Attribute(If(selected.Success, selected.Value, Regex.Match(tag.Groups(2).Value, "<option[^>]*>").Value), "value")
        Next
        Return Me
    End Function

    Private Shared Function Attribute(tag As String, name As String) As String
        Return Regex.Match(tag, "\s" & name & "=""([^""]*)""", RegexOptions.IgnoreCase).Groups(1).Value
    End Function

    ''' <summary>The text of the element with that id, tags stripped.</summary>
    Public Function Text(id As String) As String
        Dim m = Regex.Match(Html, "id=""" & Regex.Escape(id) & """[^>]*>(.*?)</", RegexOptions.Singleline)
        Return WebUtility.HtmlDecode(m.Groups(1).Value).Trim()
    End Function

    Public Function Value(idOrEnd As String) As String
        Dim found As String = Nothing
        Return If(Fields.TryGetValue(FieldName(idOrEnd), found), found, Nothing)
    End Function

End Class
