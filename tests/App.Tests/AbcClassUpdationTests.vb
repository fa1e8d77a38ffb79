' The page's jobs, through the served page and the SQL Server stand-in with its sample rows.
Imports Microsoft.Data.Sqlite

''' <summary>
''' Checks the page end to end: each test opens a fresh PageClient, posts form fields as a browser
''' would, and asserts on the returned HTML. ShowNovember is the shared setup for the tests that
''' need the item grid. The save test also reads the database file directly to see what its post
''' wrote.
''' </summary>
Public Class AbcClassUpdationTests
    ' The database file that start.sh has the stand-in build in .run/.
    Private Shared ReadOnly Database As String = IO.Path.Combine(AppContext.BaseDirectory, "../../../../../.run/PharmacyStore.db")

    ' Ticks Tablets and Injections, enters November 2026 and presses Show.
    Private Shared Function ShowNovember(Optional categories As String() = Nothing) As PageClient
        ' Each call opens its own page, so tests share no form state, only the database file.
        Dim page As PageClient = PageClient.Open()
        Dim changes As New List(Of String) From {"txtFromDate", "01/11/2026", "txtToDate", "30/11/2026"}
        ' Nothing gives the Tablets and Injections pair; a list passed in, such as Ointments
        ' alone, replaces that pair rather than adding to it.
        For Each category As String In If(categories, {"Tablets", "Injections"})
            changes.AddRange({page.CategoryBox(category), "on"})
        Next
        page.Post("btnShow", changes.ToArray())
        Return page
    End Function

    <Fact>
    Public Sub OpenListsTheCategoriesAndHidesTheItemGrid()
        Dim page As PageClient = PageClient.Open()
        For Each category As String In {"Injections", "Ointments", "Syrups", "Tablets"}
            Assert.Contains("$chkRoWSelect", page.CategoryBox(category))
        Next
        Assert.Contains("display:block", page.StyleOf("divAbcClassUpdation"))
        Assert.Contains("display:none", page.StyleOf("divAbcClassUpdationEntry"))
        Assert.Contains("NB: Considered all the store issue in the given period", page.Html)
    End Sub

    ' Both dates are included; the classes follow the 70% and 90% running totals, the amount has decimalvalue digits.
    <Fact>
    Public Sub ShowListsTheIssuedItemsWithTheirProposedClasses()
        Dim page As PageClient = ShowNovember()
        ' The amounts total 10,000.00, and the rows come in falling amount order. The running
        ' shares before each row are 0%, 50%, 75%, 90% and 97.25%. The expected A, A, B, C, C fit
        ' a rule where a row starting below 70% is A and one starting below 90% is B.
        Assert.Equal({"1|Injections|Ceftriaxone 1g|30|5,000.00|A|20|200|30|50|80",
                      "2|Tablets|Paracetamol 500mg|500|2,500.25|A|200|2000|300|500|800",
                      "3|Injections|Insulin Regular 10ml|6|1,499.75|B|10|100|15|25|40",
                      "4|Tablets|Amoxicillin 250mg|70|700.00|C|100|1000|150|250|400",
                      "5|Tablets|Metformin 500mg|100|300.00|C|150|1500|200|400|600"}, page.ItemRows())
        Assert.Contains("display:none", page.StyleOf("divAbcClassUpdation"))
        Assert.Contains("display:block", page.StyleOf("divAbcClassUpdationEntry"))
    End Sub

    <Fact>
    Public Sub ShowSaysWhatIsMissing()
        Dim page As PageClient = PageClient.Open()
        ' No category is ticked, so the category check is the one expected to fail.
        page.Post("btnShow", "txtFromDate", "01/11/2026", "txtToDate", "30/11/2026")
        Assert.Contains("alert('Select at least one category');", page.Html)
        ' Nothing drops txtFromDate from the post, while txtToDate keeps whatever value the
        ' previous response's input carries.
        page.Post("btnShow", page.CategoryBox("Tablets"), "on", "txtFromDate", Nothing)
        Assert.Contains("alert('Select the From Date');", page.Html)
        ' Neither of the rejected Show posts may fill the grid.
        Assert.Empty(page.ItemRows())
    End Sub

    <Fact>
    Public Sub ShowWithoutIssuesInThePeriodSaysNoDataFound()
        Dim page As PageClient = ShowNovember({"Ointments"})
        Assert.Contains("document.getElementById('infodiv').style.display = 'block';", page.Html)
        Assert.Empty(page.ItemRows())
    End Sub

    <Fact>
    Public Sub SaveStoresTheChosenClasses()
        Dim page As PageClient = ShowNovember()
        ' Only the ctl01 dropdown is changed; every other row posts the class that the grid shows
        ' as selected.
        page.Post("btSave", "rptAbcClassUpdation$ctl01$CmbClass", "B")
        Assert.Contains("alert('ABC Class updated successfully');", page.Html)
        Using connection As New SqliteConnection("Data Source=" & Database)
            connection.Open()
            Dim classes As New List(Of String)
            Using reader As SqliteDataReader = New SqliteCommand("SELECT IT_CODE || ABC_CLASS FROM ITEM_MASTER ORDER BY IT_CODE", connection).ExecuteReader()
                Do While reader.Read()
                    classes.Add(reader.GetString(0))
                Loop
            End Using
            ' The five listed items hold one A, two B and two C, where the grid proposed two A,
            ' one B and two C, so the posted ctl01 choice turned one A item into B.
            Assert.Equal({"I001B", "I002B", "O001C", "S001C", "T001A", "T002C", "T003C"}, classes)
        End Using
    End Sub

    <Fact>
    Public Sub BackReturnsToTheCategoriesWithTicksAndDatesKept()
        Dim page As PageClient = ShowNovember()
        page.Post("btnClose")
        Assert.Contains("display:block", page.StyleOf("divAbcClassUpdation"))
        Assert.Contains("display:none", page.StyleOf("divAbcClassUpdationEntry"))
        ' Either attribute order is accepted, because the regex cannot rely on where the markup
        ' places id and value.
        Assert.Matches("id=""txtFromDate""[^>]*value=""01/11/2026""|value=""01/11/2026""[^>]*id=""txtFromDate""", page.Html)
        ' This looks for a checked box in the cell after the Tablets label, so the tick must
        ' survive the round trip.
        Assert.Matches("Tablets\s*<input[^>]*>\s*</td>\s*<td[^>]*>\s*<span[^>]*><input[^>]*checked=""checked""", page.Html)
    End Sub

    <Fact>
    Public Sub CloseClosesTheWindowFromEitherView()
        Dim page As PageClient = PageClient.Open()
        ' btnCancel is posted from the category view and btnWindowClose from the grid view, and
        ' both must emit the same closing script.
        page.Post("btnCancel")
        Assert.Contains("window.close();", page.Html)
        page = ShowNovember()
        page.Post("btnWindowClose")
        Assert.Contains("window.close();", page.Html)
    End Sub
End Class
