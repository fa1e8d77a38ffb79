' Drives the served page as a browser's form does: it keeps the last response and posts its fields back.
Public Class PageClient
    Public Const Url As String = "http://127.0.0.1:8089/PharmacyStore/AbcClassUpdation.aspx"
    Private Shared ReadOnly Client As New HttpClient()

    Public Property Html As String

    Public Shared Function Open() As PageClient
        Dim response As HttpResponseMessage = Client.GetAsync(Url).Result
        Return New PageClient With {.Html = Checked(response)}
    End Function

    ' Posts the form with the given button, as it stands with the changes given (name, value; Nothing unticks a box).
    Public Sub Post(button As String, ParamArray changes As String())
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim type As String = Attribute(input.Value, "type")
            If type = "submit" OrElse type = "button" OrElse (type = "checkbox" AndAlso Not input.Value.Contains("checked=")) Then Continue For
            fields(Attribute(input.Value, "name")) = If(type = "checkbox", "on", Attribute(input.Value, "value"))
        Next
        For Each selectList As Match In Regex.Matches(Html, "<select name=""([^""]+)"".*?</select>", RegexOptions.Singleline)
            fields(selectList.Groups(1).Value) = Attribute(Regex.Match(selectList.Value, "<option selected=""selected""[^>]*>").Value, "value")
        Next
        For index As Integer = 0 To changes.Length - 1 Step 2
            fields(changes(index)) = changes(index + 1)
        Next
        fields(button) = "x"
        fields = fields.Where(Function(field) field.Value IsNot Nothing).ToDictionary(Function(field) field.Key, Function(field) field.Value)
        Html = Checked(Client.PostAsync(Url, New FormUrlEncodedContent(fields)).Result)
    End Sub

    ' The name of the tick box of a category row.
    Public Function CategoryBox(category As String) As String
        Return Regex.Match(Html, category & "\s*<input name=""([^""]+)\$hdnCatCode""").Groups(1).Value & "$chkRoWSelect"
    End Function

    ' The item grid's rows, cells joined by "|"; a class dropdown gives its selected value.
    Public Function ItemRows() As List(Of String)
        Dim table As String = Regex.Match(Html, "id=""tblItems"".*?</table>", RegexOptions.Singleline).Value
        Return Regex.Matches(table, "<tr>(.*?)</tr>", RegexOptions.Singleline).Skip(1).Select(
            Function(row) String.Join("|", Regex.Matches(row.Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline).Select(
                Function(cell) Regex.Replace(Regex.Replace(cell.Groups(1).Value, "<option value[^>]*>.*?</option>", ""), "<[^>]+>", "").Trim()))).ToList()
    End Function

    ' The style of the element with the given id.
    Public Function StyleOf(id As String) As String
        Return Attribute(Regex.Match(Html, "<[^>]* id=""" & id & """[^>]*>").Value, "style")
    End Function

    Private Shared Function Attribute(tag As String, name As String) As String
        Dim found As Match = Regex.Match(tag, " " & name & "=""([^""]*)""")
        Return If(found.Success, Net.WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    Private Shared Function Checked(response As HttpResponseMessage) As String
        Dim body As String = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, body)
        Return body
    End Function
End Class
