''' <summary>
''' Sends the tables of one financial year's database to the online service, one request a
''' table. SyncYear "" is the current year in the database in use (dbname); "1" is last year,
''' whose database is "sas" and its year label. Results go to allSucess and allError, which the
''' tray's detail items show.
''' </summary>
Public Class FormSync
    Private ReadOnly AutoSync As Boolean
    Private ReadOnly SyncYear As String

    Public Sub New(AutoSync As Boolean, SyncYear As String)
        InitializeComponent()
        Me.AutoSync = AutoSync
        Me.SyncYear = SyncYear
    End Sub

    Private Sub FormSync_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' An automatic sync starts at once and the window closes when it ends.
        If AutoSync Then
            StartSync()
            Me.Close()
        End If
    End Sub

    Private Sub btn_start_sync_Click(sender As Object, e As EventArgs) Handles btn_start_sync.Click
        StartSync()
    End Sub

    Private Sub ShowStatus(text As String)
        lbl_Status.Text = text
        lbl_Status.Refresh()
    End Sub

    Private Sub StartSync()
        Dim year As String
        Dim database As String
        If SyncYear = "1" Then
            Last_Financial_Year = GetFinancialYear(Today.AddYears(-1).ToString("dd/MM/yyyy"))
            year = Last_Financial_Year
            database = "sas" & year
        Else
            Current_Financial_Year = GetFinancialYear(Today.ToString("dd/MM/yyyy"))
            year = Current_Financial_Year
            database = dbname
        End If

        btn_start_sync.Enabled = False
        Dim synced As Integer = 0
        Dim failed As Integer = 0
        Try
            Dim tables As DataTable = QueryToDataTable("SHOW TABLES FROM `" & database & "`")
            For Each tableRow As DataRow In tables.Rows
                Dim table As String = tableRow(0).ToString()
                ShowStatus("Syncing " & database & "." & table & " ..")
                Try
                    Dim rows As DataTable = QueryToDataTable("SELECT * FROM `" & database & "`.`" & table & "`")
                    Dim response As ApiResponse = OnlineServerRequest(Of ApiResponse)("UserData/sync_data.php", New With {.sasid = SasId, .gstin = Gstin, .year = year, .table = table, .rows = rows})
                    If response.status Then
                        writeSucessMsg(table & " : " & response.message)
                        synced += 1
                    Else
                        writeError(table & " : " & response.message)
                        failed += 1
                    End If
                Catch ex As Exception
                    writeError(table & " : " & ex.Message)
                    failed += 1
                End Try
            Next
        Catch ex As Exception
            writeError(database & " : " & ex.Message)
        End Try
        ShowStatus(year & " : " & synced & " Tables Synced, " & failed & " Failed.")
        btn_start_sync.Enabled = True
    End Sub
End Class
