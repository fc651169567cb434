' Fetches sales orders for a date range from an online service and shows them in a grid where rows
' can be ticked. The Load handler fills the date boxes and keeps the financial-year dates in a
' field. The radio-button handler reuses that field whenever date mode is chosen again. The fetch
' handler reads the boxes, posts them as JSON, parses the reply into a DataTable and binds it to
' DataGridView1 behind a checkbox column. The key handler and its two helpers then tick or clear
' that column on every row.
Imports System.IO
Imports System.Net
Imports Newtonsoft.Json.Linq
Imports System.Web.Script.Serialization
Imports System.Text
Imports MySql.Data.MySqlClient
Public Class Online_Data_Import_Export
    Dim dbid As Int32
    Dim Dgv1 As New DataGridView
    ''' <summary>
    ''' Set once at load. Item1 is the default from date that RdoDate_CheckedChanged puts back when
    ''' date mode is chosen again.
    ''' </summary>
    Dim dates As Tuple(Of String, String)

    Dim Pu_JS_Book_Name As String
    Dim Pu_JS_Book_Sgc As String
    Dim Pu_TBookWiseNetAmtRoundOff As String
    Private Sub Online_Data_Import_Export_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl_balance.Text = SasId
        Label2.Text = mono
        ComboType.Items.Add("Sales Order")

        'Loading the default dates into the date TextBoxes
        dates = GetFinancialDatesLocal(Today.ToString("dd/MM/yyyy"))
        txt_dt_from.Text = dates.Item1
        txt_dt_to.Text = Now.ToString("dd/MM/yyyy")
        RdoDate.Checked = True
        ' Index 0 is "Sales Order", the only item and the only value the fetch handler acts on.
        ComboType.SelectedIndex = 0
        lbl_Status.BeginInvoke(Sub() lbl_Status.Text = "Click 1. Load Data From Online To Check Data Online.")
    End Sub

    Private Sub btn_get_data_from_online_Click(sender As Object, e As EventArgs) Handles btn_get_data_from_online.Click
        Dim datatable As New DataTable()

        ' Any other selection, including none, leaves the grid as it was.
        If ComboType.SelectedItem = "Sales Order" Then

            datatable.Columns.Add("Ord No", GetType(String))
            datatable.Columns.Add("Ord Date", GetType(String))
            datatable.Columns.Add("Company", GetType(String))
            datatable.Columns.Add("Party", GetType(String))
            datatable.Columns.Add("Products & Description", GetType(String))
            ' These five columns are typed Decimal, but the loop below assigns them strings. The
            ' DataTable converts them, so a non-numeric value in the reply throws and ends in the
            ' message box.
            datatable.Columns.Add("Sub.Tot", GetType(Decimal))
            datatable.Columns.Add("Gst.Per", GetType(Decimal))
            datatable.Columns.Add("Gst.Amt", GetType(Decimal))
            datatable.Columns.Add("TotDisc", GetType(Decimal))
            datatable.Columns.Add("TotAmount", GetType(Decimal))
            datatable.Columns.Add("Remark", GetType(String))
            datatable.Columns.Add("User Mo", GetType(String))
            datatable.Columns.Add("Created Time", GetType(String))
            Try
                ' BeginInvoke only queues the update. The request below blocks the UI thread, so
                ' the queued texts run in order once the thread pumps messages again.
                lbl_Status.BeginInvoke(Sub() lbl_Status.Text = "Checking Online User Details..")
                Dim request As HttpWebRequest = WebRequest.Create(If(Environment.GetEnvironmentVariable("ASSIST_ORDERS_URL"), "https://apps.orders-service.example/api/helpers/getCompOrders.php"))
                request.Method = "POST"
                request.ContentType = "application/json"
                ' The boxes are read day first, with the current culture's date separator that
                ' their mask shows. With Bills selected both boxes are empty, so this throws and
                ' nothing is requested.
                Dim dt_fm As DateTime = DateTime.ParseExact(txt_dt_from.Text, "dd/MM/yyyy", Nothing)
                Dim dt_t As DateTime = DateTime.ParseExact(txt_dt_to.Text, "dd/MM/yyyy", Nothing)
                ' Dates are sent as yyyy-MM-dd, so 05/04/2024 typed goes out as 2024-04-05.
                Dim data As String = "{""sasid"":""" & SasId.ToString() & """,""token"":""YOUR_API_TOKEN"", ""fromdate"":""" & dt_fm.ToString("yyyy-MM-dd") & """, ""todate"":""" & dt_t.ToString("yyyy-MM-dd") & """  }"
                ' Convert the data to a byte array
                Dim bytes As Byte() = Encoding.UTF8.GetBytes(data)

                ' Write the data to the request stream
                lbl_Status.BeginInvoke(Sub() lbl_Status.Text = "Loading Online Data..")
                ' HttpWebRequest needs ContentLength set before GetRequestStream is called, not
                ' after.
                request.ContentLength = bytes.Length
                Using requestStream As Stream = request.GetRequestStream()
                    requestStream.Write(bytes, 0, bytes.Length)
                End Using
                ' A non-success HTTP status makes GetResponse throw a WebException, which the
                ' Catch below reports.
                Dim response As HttpWebResponse = request.GetResponse
                Dim responseString As String
                Using responsereader As StreamReader = New StreamReader(response.GetResponseStream())
                    responseString = responsereader.ReadToEnd
                End Using

                ' The reply must be an object whose "data" holds the orders array. If either key
                ' is absent, the lookup yields Nothing and the loop throws. An empty array gives
                ' an empty grid.
                Dim parsedResponse As JObject = JObject.Parse(responseString)

                lbl_Status.BeginInvoke(Sub() lbl_Status.Text = "Crating DataTable..")
                ' Each element must carry all thirteen keys read below. A missing key gives
                ' Nothing, and calling ToString on it throws.
                Dim dataJson As JArray = parsedResponse("data")("ordrers")
                ' Loop through the JSON result and add rows to the DataTable
                For Each item As JObject In dataJson
                    Dim row As DataRow = datatable.NewRow()
                    row("Ord No") = item("ordno").ToString()
                    row("Ord Date") = item("billdate").ToString()
                    row("Company") = item("company").ToString()
                    row("Party") = item("party").ToString()
                    row("Products & Description") = item("products").ToString()
                    row("Sub.Tot") = item("subtotal").ToString()
                    row("Gst.Per") = item("gstper").ToString()
                    row("Gst.Amt") = item("gstamt").ToString()
                    row("TotDisc") = item("totdiscount").ToString()
                    row("TotAmount") = item("total_amount").ToString()
                    row("Remark") = item("remark").ToString()
                    row("User Mo") = item("usermo").ToString()
                    row("Created Time") = item("createtime").ToString()
                    datatable.Rows.Add(row)
                Next

                ' The checkbox column is inserted before binding, so it stays at index 0 and the
                ' columns generated from the table follow it.
                DataGridView1.Columns.Clear()
                Dim checkBoxColumn As New DataGridViewCheckBoxColumn() With {
        .Name = "Select",
        .HeaderText = "*",
        .Width = 40
    }
                DataGridView1.Columns.Insert(0, checkBoxColumn)

                DataGridView1.DataSource = datatable
                ' "Ord Date" holds text, so rows are ordered by the characters of the server's
                ' date string.
                DataGridView1.Sort(DataGridView1.Columns("Ord Date"), System.ComponentModel.ListSortDirection.Ascending)
                ' Every column is locked here, then only Select and Ord No are reopened below.
                For Each col As DataGridViewColumn In DataGridView1.Columns
                    col.ReadOnly = True

                Next

                ' Make the 'Select' column editable
                Dim newcheckBoxColumn As DataGridViewColumn = DataGridView1.Columns("Select")
                newcheckBoxColumn.Frozen = True
                newcheckBoxColumn.ReadOnly = False

                ' Edits to order numbers stay in the bound DataTable. Nothing in this form sends
                ' them back online.
                DataGridView1.Columns("Ord No").ReadOnly = False
                DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                lbl_Status.BeginInvoke(Sub() lbl_Status.Text = "Data Get Sucessfully..")
            Catch ex As Exception
                ' The grid is rebound only after the whole reply parses, so on any failure it
                ' keeps its previous rows.
                MsgBox(ex.Message + ex.StackTrace)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Switching mode raises this for both radios. Each call reads the final checked state, so both
    ''' calls leave the same result.
    ''' </summary>
    Private Sub RdoDate_CheckedChanged(sender As Object, e As EventArgs) Handles RdoDate.CheckedChanged, RdoBills.CheckedChanged
        If RdoBills.Checked Then
            ' The mask is removed before the text is emptied so the boxes accept blank text. This
            ' is the empty state that makes the fetch fail to parse.
            txt_dt_from.Mask = ""
            txt_dt_to.Mask = ""
            txt_dt_from.Text = ""
            txt_dt_to.Text = ""
        Else
            ' The mask is restored before the dates are written, so the text fits the ##/##/####
            ' pattern.
            txt_dt_from.Mask = "##/##/####"
            txt_dt_to.Mask = "##/##/####"
            'Loading the default dates into the date TextBoxes
            txt_dt_from.Text = dates.Item1
            txt_dt_to.Text = Now.ToString("dd/MM/yyyy")
        End If

    End Sub

    ' Select all rows
    Private Sub SelectAllRows()
        ' The new-row placeholder is skipped because it belongs to no data row. The cast guards
        ' against a Select cell that is not a checkbox.
        For Each row As DataGridViewRow In DataGridView1.Rows
            If Not row.IsNewRow Then
                ' Set the value of the checkbox cell to true
                Dim cell As DataGridViewCheckBoxCell = TryCast(row.Cells("Select"), DataGridViewCheckBoxCell)
                If cell IsNot Nothing Then
                    cell.Value = True
                End If
            End If
        Next row
    End Sub

    ' Clear the checkboxes of all rows
    Private Sub RemoveCheckedRows()
        ' Mirrors SelectAllRows, writing False so that every ticked row is cleared.
        For Each row As DataGridViewRow In DataGridView1.Rows
            If Not row.IsNewRow Then
                ' Set the value of the checkbox cell to false
                Dim cell As DataGridViewCheckBoxCell = TryCast(row.Cells("Select"), DataGridViewCheckBoxCell)
                If cell IsNot Nothing Then
                    cell.Value = False
                End If
            End If
        Next row
    End Sub

    ' Event handler for F1, F2 and Escape keys
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        ' F1 and F2 are read only while the grid has focus.
        If e.KeyCode = Keys.F1 Then
            ' F1 key pressed, select all rows
            SelectAllRows()
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2 key pressed, clear all row checkboxes
            RemoveCheckedRows()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape moves focus out of the grid to the fetch button.
            btn_get_data_from_online.Select()
        End If
    End Sub
End Class
