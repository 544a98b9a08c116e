' Wraps ADO.NET access to a SQL Server database and builds the shift, break, job and announcement
' queries on top of it. The connection string comes from the ConnectionString app setting. Each
' low-level helper reads that setting and opens a fresh connection per call, and turns a
' SqlException into a plain Exception that carries only its message. Transaction types are found
' only by their description text, so the six descriptions seeded at startup must match those used
' when saving and reading transactions. Several methods read or set the shared fields gMessageID,
' gContactID and gDayStartHour in mdlStartUp.
Imports System.Configuration
Imports System.Data.SqlClient

Module mdlGeneralMethods

    ''' <summary>
    ''' Returns the first column of the first row as a Long. With no rows ExecuteScalar gives
    ''' Nothing, which CLng turns into 0. A database NULL in that cell raises an
    ''' InvalidCastException, which is not caught here.
    ''' </summary>
    Public Function executescalarSQL(ByVal strQuery As String) As Long
        Try
            Dim l_conn As String = ConfigurationManager.AppSettings("ConnectionString")
            Using l_connection As New System.Data.SqlClient.SqlConnection(l_conn)
                Dim l_command As New System.Data.SqlClient.SqlCommand(strQuery, l_connection)
                l_command.Connection.Open()
                Return CLng(l_command.ExecuteScalar())

            End Using
        Catch ex As SqlException
            ' Only the message survives, so the SqlException's error number and stack trace are
            ' lost to callers.
            Throw New System.Exception(ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' Same as the one-argument form, but it binds one parameter so the value reaches the server
    ''' apart from the SQL text. GetJobID uses it.
    ''' </summary>
    Private Function executescalarSQL(ByVal strQuery As String, ByVal prmValue As SqlParameter) As Long
        Try
            Dim l_conn As String = ConfigurationManager.AppSettings("ConnectionString")
            Using l_connection As New System.Data.SqlClient.SqlConnection(l_conn)
                Dim l_command As New System.Data.SqlClient.SqlCommand(strQuery, l_connection)
                l_command.Parameters.Add(prmValue)
                l_command.Connection.Open()
                Return CLng(l_command.ExecuteScalar())

            End Using
        Catch ex As SqlException
            Throw New System.Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the number of rows the statement affected, which SaveJobTransactionLink compares
    ''' with 1.
    ''' </summary>
    Public Function nonquerySQL(ByVal strQuery As String) As Integer
        Try
            Dim l_conn As String = ConfigurationManager.AppSettings("ConnectionString")
            Using l_connection As New System.Data.SqlClient.SqlConnection(l_conn)
                Dim l_command As New System.Data.SqlClient.SqlCommand(strQuery, l_connection)
                l_command.Connection.Open()
                Return l_command.ExecuteNonQuery()

            End Using
        Catch ex As SqlException
            Throw New System.Exception(ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' Fill opens the closed connection itself and closes it again, so no explicit Open is needed.
    ''' The table is named strTable, and because the DataSet is new it is also Tables(0), which
    ''' every caller reads.
    ''' </summary>
    Public Function returnSQLDataset(ByVal strQuery As String, ByVal strTable As String) As DataSet
        Dim l_connection As SqlConnection
        Dim l_adapter As SqlDataAdapter
        Try
            Dim l_conn As String = ConfigurationManager.AppSettings("ConnectionString")

            l_connection = New System.Data.SqlClient.SqlConnection(l_conn)
            Dim l_ds As DataSet = New DataSet
            l_adapter = New System.Data.SqlClient.SqlDataAdapter(strQuery, l_connection)
            l_adapter.Fill(l_ds, strTable)
            Return l_ds

        Catch ex As SqlException
            Throw New System.Exception(ex.Message)

        Finally
            ' The null-conditional calls cover a failure before either object was created.
            l_adapter?.Dispose()
            l_connection?.Close()

        End Try

    End Function

    ''' <summary>
    ''' Parameterized form used by CheckUserCredential. The Using blocks dispose the adapter and the
    ''' connection even when Fill throws.
    ''' </summary>
    Private Function returnSQLDataset(ByVal strQuery As String, ByVal strTable As String, ByVal prmValue As SqlParameter) As DataSet
        Try
            Dim l_conn As String = ConfigurationManager.AppSettings("ConnectionString")

            Using l_connection As New System.Data.SqlClient.SqlConnection(l_conn)
                Using l_adapter As New System.Data.SqlClient.SqlDataAdapter(strQuery, l_connection)
                    l_adapter.SelectCommand.Parameters.Add(prmValue)
                    Dim l_ds As DataSet = New DataSet
                    l_adapter.Fill(l_ds, strTable)
                    Return l_ds
                End Using
            End Using

        Catch ex As SqlException
            Throw New System.Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Zero rows and more than one row both give 0. Any exception is swallowed, so the function
    ''' ends with the Long default, also 0, and callers treat 0 as a missing type.
    ''' </summary>
    Private Function GetTransactionTypeID(ByVal strAction As String) As Long
        Try
            Dim strSql As String
            Dim dset As DataSet

            strSql = "SELECT TransactionTypeID " _
                      & "FROM tTransactionTypes " _
                      & "WHERE (TransactionTypeDescription = '" & strAction & "')"

            dset = returnSQLDataset(strSql, "tTransactionTypes")
            If dset.Tables(0).Rows.Count <> 1 Then
                'Error with database
                Return 0
            End If

            Return dset.Tables(0).Rows(0).Item("TransactionTypeID")

        Catch ex As Exception

        End Try
    End Function
    Private Sub InsertData(ByVal strAction As String)
        Try
            Dim strSQL As String
            ' Marks the new type active and stamps it with the local time, sent as yyyy-MM-dd
            ' HH:mm:ss text that the server converts.
            strSQL = "INSERT INTO tTransactionTypes (TransactionTypeDescription, TransactionTypeIsActive, TransactionTypeDate) VALUES ('" & strAction & "', 1, CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', 102))"
            nonquerySQL(strSQL)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Seeds each action type that is missing, so that every transaction is saved with its type.
    ''' A failed insert reaches Main, which shows it and does not start.
    ''' </summary>
    Public Sub InsertProgramRequiredLookupData()
        ' These descriptions must match those in SaveTransactionRecord and GetLastTransaction
        ' character for character.
        If GetTransactionTypeID("Start Shift") = 0 Then
            InsertData("Start Shift")
        End If

        If GetTransactionTypeID("End Shift") = 0 Then
            InsertData("End Shift")
        End If

        If GetTransactionTypeID("Start Break") = 0 Then
            InsertData("Start Break")
        End If


        If GetTransactionTypeID("End Break") = 0 Then
            InsertData("End Break")
        End If

        If GetTransactionTypeID("Start Job") = 0 Then
            InsertData("Start Job")
        End If

        If GetTransactionTypeID("End Job") = 0 Then
            InsertData("End Job")
        End If

    End Sub
    ''' <summary>
    ''' Each call advances gMessageID so that repeated calls step through today's announcements.
    ''' When no ID above it remains, the second query starts again from the lowest ID.
    ''' Returns "" when none is active or on error.
    ''' </summary>
    Public Function GetDailyMessage(ByVal strPreviousMessage As String) As String

        Dim strSQL As String
        Dim dset As DataSet

        Dim strReturn As String
        strReturn = ""
        Try


            ' Keeps announcements that overlap today: they start at or before today 23:59:59 and
            ' end after today 00:00:00. Example: IDs 3, 7 and 9 qualify and gMessageID is 7, so
            ' this call returns 9. On the next call nothing lies above 9, so the second query
            ' returns 3.
            strSQL = "SELECT AnnouncementID, AnnouncementMessage, AnnouncementStartDate, " _
            & "AnnouncementEndDate, AnnouncementIsActive, AnnouncementIsComplete " _
            & "FROM tAnnouncements " _
            & "WHERE (AnnouncementStartDate <= CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102)) " _
            & "AND (AnnouncementEndDate > CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 00:00:00', 102)) " _
            & "AND (AnnouncementIsActive = 1)" _
            & " AND (AnnouncementID > " & gMessageID & ")" _
            & " ORDER BY AnnouncementID"
            dset = returnSQLDataset(strSQL, "tAnnouncements")

            If dset.Tables(0).Rows.Count > 0 Then
                strReturn = dset.Tables(0).Rows(0).Item("AnnouncementMessage")
                gMessageID = dset.Tables(0).Rows(0).Item("AnnouncementID")
                Return strReturn
            End If

            ' Reached only when no ID lies above gMessageID. It uses the same filter without the
            ' ID bound, so the lowest active ID is taken. gMessageID starts at 0, so the first
            ' call is served by the first query.
            strSQL = "SELECT AnnouncementID, AnnouncementMessage, AnnouncementStartDate, " _
             & "AnnouncementEndDate, AnnouncementIsActive, AnnouncementIsComplete " _
             & "FROM tAnnouncements " _
             & "WHERE (AnnouncementStartDate <= CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102)) " _
             & "AND (AnnouncementEndDate > CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 00:00:00', 102)) " _
             & "AND (AnnouncementIsActive = 1)" _
             & " ORDER BY AnnouncementID"
            dset = returnSQLDataset(strSQL, "tAnnouncements")

            If dset.Tables(0).Rows.Count > 0 Then
                strReturn = dset.Tables(0).Rows(0).Item("AnnouncementMessage")
                gMessageID = dset.Tables(0).Rows(0).Item("AnnouncementID")
            End If


        Catch ex As Exception

        End Try
        Return strReturn

    End Function


    ''' <summary>
    ''' Returns "Last, First" for the one active contact whose code matches, and sets gContactID to
    ''' that contact's ID. A null or empty code, no match, several matches or any error give "" and
    ''' leave gContactID as it was.
    ''' </summary>
    Public Function CheckUserCredential(ByVal strCode As String) As String
        Dim strSQL As String
        Dim dset As DataSet

        Dim strReturn As String
        strReturn = ""
        Try
            If Not String.IsNullOrEmpty(strCode) Then

                strSQL = "SELECT ContactID AS ID, ContactFirstName, ContactLastName " _
                & "FROM xContacts " _
                & "WHERE (ContactCode = @ContactCode)" _
                & " AND (ContactIsActive = 1)"

                dset = returnSQLDataset(strSQL, "xContacts", New SqlParameter("@ContactCode", strCode))

                If dset.Tables(0).Rows.Count = 1 Then
                    strReturn = dset.Tables(0).Rows(0).Item("ContactLastName") & ", " & dset.Tables(0).Rows(0).Item("ContactFirstName")
                    gContactID = dset.Tables(0).Rows(0).Item("ID")
                End If

            End If
        Catch ex As Exception

        End Try
        Return strReturn
    End Function

    ''' <summary>
    ''' Returns the contact's latest shift or break transaction as a DataSet of at most one row; job
    ''' start and end are excluded by type ID. The table may be empty and any error gives Nothing,
    ''' so callers must check both.
    ''' </summary>
    Public Function GetLastTransaction(ByVal lngContactID As Long) As DataSet
        Try
            Dim strSql As String

            Dim lngStartJobID As Long
            Dim lngEndJobID As Long
            Dim datPreviousDayStart As Date
            Dim datStart As Date
            Dim datWindowStart As Date

            lngStartJobID = GetTransactionTypeID("Start Job")
            lngEndJobID = GetTransactionTypeID("End Job")

            ' Joins today's date with the DayStart setting and converts that text to a Date, so
            ' the setting must be a time of day the current culture can parse. Example: DayStart
            ' 06:00 and now 14:30 give a window from yesterday 06:00:01 up to 14:30 today.
            datStart = Format(Now, "yyyy-MM-dd " & gDayStartHour)

            datPreviousDayStart = datStart.AddDays(-1)

            ' The added second leaves out a transaction stamped exactly at yesterday's day-start.
            ' The window reaches back to yesterday even after today's day-start has passed, so it
            ' can span more than a day.
            datWindowStart = datPreviousDayStart.AddSeconds(1)

            strSql = "SELECT TOP (1) tTransactions.TransactionID, " _
                      & "tTransactionTypes.TransactionTypeDescription, " _
                      & "tTransactionTypes.TransactionTypeID, " _
                      & "tTransactions.TransactionDate " _
                      & "FROM tTransactionTypes " _
                      & "INNER JOIN tTransactions ON tTransactionTypes.TransactionTypeID = tTransactions.TransactionTypeID " _
                      & "WHERE (tTransactions.ContactID = " & lngContactID & ") " _
                      & "AND (tTransactionTypes.TransactionTypeIsActive = 1) " _
                      & "AND (tTransactions.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(datWindowStart, "yyyy-MM-dd HH:mm:ss") & "', 102) " _
                      & "AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', 102)) " _
                      & "AND (tTransactions.TransactionIsActive = 1) " _
                      & "AND (tTransactionTypes.TransactionTypeID <> " & lngStartJobID & ") " _
                      & "AND (tTransactionTypes.TransactionTypeID <> " & lngEndJobID & ") " _
                      & "ORDER BY tTransactions.TransactionDate DESC"

            Return returnSQLDataset(strSql, "tTransactions")

        Catch ex As Exception
            Return Nothing

        End Try
    End Function


    ''' <summary>
    ''' Returns the JobID from the first column of the first row. No match gives 0, as does any
    ''' error. If several jobs share the code, which one comes first is not fixed, since the query
    ''' has no ORDER BY.
    ''' </summary>
    Public Function GetJobID(ByVal strJobNumber As String) As Long
        Try
            Dim strSQL As String

            strSQL = "SELECT tJobs.JobID, tJobs.JobDescription, xCompanies.CompanyName " _
                           & "FROM tJobs INNER JOIN xCompanies ON tJobs.CompanyID = xCompanies.CompanyID " _
                           & "WHERE (tJobs.JobCode = @JobCode)"

            ' If replaces Nothing with an empty string so the parameter always carries a value.
            Return executescalarSQL(strSQL, New SqlParameter("@JobCode", If(strJobNumber, "")))
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Inserts the link as active and checked, stamped with the local time. The result is True only
    ''' when exactly one row was inserted; an error is swallowed and the function returns the
    ''' Boolean default, False.
    ''' </summary>
    Public Function SaveJobTransactionLink(ByVal lngJobID As Long, ByVal lngTransactionID As Long) As Boolean
        Try

            Dim strSQL As String


            strSQL = "INSERT INTO tlnkJobTransactions (JobID, TransactionID, lnkJobTransactionDate, " _
            & "lnkJobTransactionIsActive, lnkJobTransactionIsCheck) " _
            & "VALUES (" & lngJobID & ", " & lngTransactionID & ", CONVERT(DATETIME, '" _
            & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', 102), 1, 1)"

            If nonquerySQL(strSQL) = 1 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Records one action for the contact and returns its new TransactionID. A value outside the
    ''' six cases leaves the type ID at 0, which is still inserted. Errors are not caught here, so
    ''' they reach the caller.
    ''' </summary>
    Public Function SaveTransactionRecord(ByVal lngContactID As Long, ByVal acTye As acAction) As Long

        Dim strSql As String
        Dim lngTypeID As Long
        strSql = ""
        lngTypeID = 0
        Select Case acTye
            Case acAction.Start_Shift
                lngTypeID = GetTransactionTypeID("Start Shift")
            Case acAction.End_Shift
                lngTypeID = GetTransactionTypeID("End Shift")
            Case acAction.Start_Break
                lngTypeID = GetTransactionTypeID("Start Break")
            Case acAction.End_Break
                lngTypeID = GetTransactionTypeID("End Break")
            Case acAction.Start_Job
                lngTypeID = GetTransactionTypeID("Start Job")
            Case acAction.End_Job
                lngTypeID = GetTransactionTypeID("End Job")
        End Select

        ' scope_identity runs in the same batch and scope as the INSERT, so ExecuteScalar returns
        ' the identity just created rather than one made by a trigger or another session. CLng
        ' converts its numeric result, and both date columns receive the current local time.
        strSql = "INSERT INTO tTransactions(ContactID, TransactionDateTime, TransactionTypeID, " _
        & "TransactionIsActive, TransactionDate, TransactionComment, TransactionIsImported) " _
        & "VALUES (" & lngContactID & ", " _
        & "CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', 102), " & lngTypeID & ", 1, " _
        & "CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', 102), 'Valid',0);select scope_identity()"

        Return executescalarSQL(strSql)
    End Function


End Module
