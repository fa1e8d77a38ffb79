Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Script.Serialization
Imports Newtonsoft.Json
Imports System.Web.Services
Imports Newtonsoft.Json.Linq
Imports System.Security.Cryptography
Imports System.Web.Script.Services

Partial Public Class PharmacyStore_AbcClassUpdation
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManager1 As ScriptManager
    Protected WithEvents divLoadMessage As UpdateProgress
    Protected WithEvents hidFocus As HtmlInputHidden
    Protected WithEvents rptCategory As Repeater
    Protected WithEvents txtFromDate As HtmlInputText
    Protected WithEvents txtToDate As HtmlInputText
    Protected WithEvents lblDate As Label
    Protected WithEvents btnShow As Button
    Protected WithEvents btnCancel As Button
    Protected WithEvents divAbcClassUpdation As HtmlGenericControl
    Protected WithEvents rptAbcClassUpdation As Repeater
    Protected WithEvents btSave As Button
    Protected WithEvents btnClose As Button
    Protected WithEvents btnWindowClose As Button
    Protected WithEvents divAbcClassUpdationEntry As HtmlGenericControl
    Protected WithEvents hdnCategoryCode As HtmlInputHidden
    Protected WithEvents UpdatePanel1 As UpdatePanel
    Protected WithEvents form1 As HtmlForm

    ' Digits after the decimal point of the issued amount column.
    Protected decimalvalue As Integer = CInt(ConfigurationManager.AppSettings("DecimalValue"))

    ''' <summary>
    ''' Read once for each page instance; every query and update in this page opens its own
    ''' connection from this string.
    ''' </summary>
    Private ReadOnly ConnectionString As String = ConfigurationManager.ConnectionStrings("PharmacyStore").ConnectionString

    ''' <summary>
    ''' Categories are bound only on the first request, and postbacks rebuild the repeater rows from
    ''' view state, so btnShow_Click can still read each row's checkbox and hidden code.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If IsPostBack Then Return
        Dim categories As New DataTable()
        Using adapter As New SqlDataAdapter("SELECT MEDCATCODE, MEDCATDESC FROM MEDICINE_CATEGORY ORDER BY MEDCATDESC", ConnectionString)
            adapter.Fill(categories)
        End Using
        rptCategory.DataSource = categories
        rptCategory.DataBind()
        ShowItemView(False)
    End Sub

    Protected Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click
        Dim codes As New List(Of String)
        For Each item As RepeaterItem In rptCategory.Items
            If CType(item.FindControl("chkRoWSelect"), CheckBox).Checked Then codes.Add(CType(item.FindControl("hdnCatCode"), HtmlInputHidden).Value)
        Next
        ' Set before the checks below, so an empty selection stores an empty string here.
        hdnCategoryCode.Value = String.Join(",", codes)
        ' The colon joins two statements on one line, so the message is shown and the handler
        ' stops before any query runs.
        If codes.Count = 0 Then ShowMessage("Select at least one category") : Return
        If txtFromDate.Value = "" Then ShowMessage("Select the From Date") : Return
        If txtToDate.Value = "" Then ShowMessage("Select the To Date") : Return

        Dim items As New DataTable()
        ' The IN list gets one parameter for each selected code, e.g. codes "01" and "05" give "IN
        ' (@Category0, @Category1)". Sorting by amount descending is what the class loop below
        ' relies on.
        Using command As New SqlCommand("SELECT MC.MEDCATDESC AS MCC_DESC, IM.ITC_DESC, IM.IT_CODE, SUM(SI.QTY) AS qty, SUM(SI.AMOUNT) AS amount," &
                " IM.MINSTOCK, IM.MAXSTOCK, IM.MINROL, IM.MEDROL, IM.MAXROL" &
                " FROM STORE_ISSUE SI INNER JOIN ITEM_MASTER IM ON IM.IT_CODE = SI.IT_CODE INNER JOIN MEDICINE_CATEGORY MC ON MC.MEDCATCODE = IM.MEDCATCODE" &
                " WHERE IM.MEDCATCODE IN (" & String.Join(", ", codes.Select(Function(code, index) "@Category" & index)) & ")" &
                " AND SI.ISSUE_DATE >= @FromDate AND SI.ISSUE_DATE < @ToDate" &
                " GROUP BY MC.MEDCATDESC, IM.ITC_DESC, IM.IT_CODE, IM.MINSTOCK, IM.MAXSTOCK, IM.MINROL, IM.MEDROL, IM.MAXROL" &
                " ORDER BY amount DESC", New SqlConnection(ConnectionString))
            For index As Integer = 0 To codes.Count - 1
                command.Parameters.AddWithValue("@Category" & index, codes(index))
            Next
            ' The To Date is included: the period ends before the next day.
            command.Parameters.AddWithValue("@FromDate", Date.ParseExact(txtFromDate.Value, "dd/MM/yyyy", CultureInfo.InvariantCulture))
            ' ParseExact accepts only dd/MM/yyyy text, and any other text throws here without
            ' being caught. Adding one day to the end makes "< @ToDate" cover that whole day.
            command.Parameters.AddWithValue("@ToDate", Date.ParseExact(txtToDate.Value, "dd/MM/yyyy", CultureInfo.InvariantCulture).AddDays(1))
            Using adapter As New SqlDataAdapter(command)
                adapter.Fill(items)
            End Using
        End Using
        If items.Rows.Count = 0 Then
            ' With no rows, the client element infodiv is made visible and the grid view stays
            ' hidden.
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "NoData", "document.getElementById('infodiv').style.display = 'block';", True)
            Return
        End If

        ' ABC analysis: A while the amount issued before the item is under 70% of the total, B under 90%, C after.
        Dim total As Decimal = CDec(items.Compute("SUM(amount)", ""))
        ' Each class is chosen from the running total before the row is added. For amounts 50, 30,
        ' 15 and 5 (total 100): 0 < 70 gives A, 50 < 70 gives A, 80 < 90 gives B, and 95 gives C.
        ' If the total is zero, every row gets C.
        Dim runningTotal As Decimal = 0
        ' The column is added without a type, so it holds the class letters as strings.
        items.Columns.Add("class")
        For Each row As DataRow In items.Rows
            row("class") = If(runningTotal < total * 0.7D, "A", If(runningTotal < total * 0.9D, "B", "C"))
            runningTotal += CDec(row("amount"))
        Next
        rptAbcClassUpdation.DataSource = items
        rptAbcClassUpdation.DataBind()
        ' Each dropdown starts at the computed class kept in the row's hidden field, and the user
        ' can change it before saving.
        For Each item As RepeaterItem In rptAbcClassUpdation.Items
            CType(item.FindControl("CmbClass"), DropDownList).SelectedValue = CType(item.FindControl("hdnClass"), HtmlInputHidden).Value
        Next
        ShowItemView(True)
    End Sub

    ''' <summary>
    ''' One UPDATE runs per grid row over a single open connection, with no transaction. If one
    ''' update fails, the rows before it keep their new class.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSave.Click
        Using connection As New SqlConnection(ConnectionString)
            connection.Open()
            For Each item As RepeaterItem In rptAbcClassUpdation.Items
                ' Saves whatever class each row's dropdown holds, whether computed or changed by
                ' the user.
                Using command As New SqlCommand("UPDATE ITEM_MASTER SET ABC_CLASS = @Class WHERE IT_CODE = @ItemCode", connection)
                    command.Parameters.AddWithValue("@Class", CType(item.FindControl("CmbClass"), DropDownList).SelectedValue)
                    command.Parameters.AddWithValue("@ItemCode", CType(item.FindControl("hdnItemcode"), HtmlInputHidden).Value)
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
        ShowMessage("ABC Class updated successfully")
    End Sub

    ''' <summary>
    ''' Only switches the view back, so the grid keeps its bound rows until the next Show.
    ''' </summary>
    Protected Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        ShowItemView(False)
    End Sub

    ''' <summary>
    ''' Both buttons close the browser window through script that runs when the page reloads.
    ''' </summary>
    Protected Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click, btnWindowClose.Click
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "Close", "window.close();", True)
    End Sub

    ' Either the category/date view or the item grid shows.
    Private Sub ShowItemView(ByVal visible As Boolean)
        ' Panels are hidden with CSS display, not Visible, so both stay rendered and keep their
        ' view state across postbacks.
        divAbcClassUpdation.Style("display") = If(visible, "none", "block")
        divAbcClassUpdationEntry.Style("display") = If(visible, "block", "none")
    End Sub

    Private Sub ShowMessage(ByVal message As String)
        ' The text goes inside single quotes in the script. The fixed "Message" key means only one
        ' alert is registered per response.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "Message", "alert('" & message & "');", True)
    End Sub
End Class
