Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection

' The forms share the program's global state (gKeyBoardResult, gContactID, gMessageID), so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the SQL Server stand-in once, on the port that App.config names, with the schema; each
''' test then starts from the example data and closes the forms it opened.
''' </summary>
Public MustInherit Class ClockTest
    Implements IDisposable

    Public Const Welcome As String = "Welcome to the time clock: key your code to start"
    Private Shared s_Server As Process
    Private ReadOnly m_Forms As New List(Of Form)

    Protected Sub New()
        If s_Server Is Nothing Then
            Dim folder = AppDomain.CurrentDomain.BaseDirectory
            Dim port = New SqlConnectionStringBuilder(gConnectionString).DataSource.Split(","c)(1)
            s_Server = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}""",
                Path.Combine(folder, "SqlServer.exe"), port, Path.Combine(folder, "db", "BririBex.sql"))) With {
                .UseShellExecute = False, .RedirectStandardOutput = True})
            s_Server.StandardOutput.ReadLine()
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() s_Server.Kill()
        End If
        nonquerySQL("DELETE FROM tlnkJobTransactions; DELETE FROM tTransactions; DELETE FROM tTransactionTypes; " _
            & "DELETE FROM tAnnouncements; DELETE FROM xContacts; DELETE FROM tJobs; DELETE FROM xCompanies")
        nonquerySQL(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "db", "example-data.sql")))
        InsertProgramRequiredLookupData()
        gMessageID = 0
        gContactID = 0
    End Sub

    ''' <summary>Shows a form as the program would; it is closed when the test ends.</summary>
    Protected Function Open(Of T As Form)(ByVal frm As T) As T
        m_Forms.Add(frm)
        frm.Show()
        Return frm
    End Function

    ''' <summary>Once a form of this type, with this title if one is given, is showing, for instance as a dialog, acts on it.</summary>
    Protected Sub WhenShown(Of T As Form)(ByVal action As Action(Of T), Optional ByVal title As String = Nothing)
        Dim poll As New Timer With {.Interval = 50}
        AddHandler poll.Tick, Sub()
                                  Dim frm = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (title Is Nothing OrElse f.Text = title))
                                  If frm Is Nothing Then Return
                                  poll.Stop()
                                  action(frm)
                              End Sub
        poll.Start()
    End Sub

    ''' <summary>Lets the forms' timers run until the condition holds, for ten seconds at most.</summary>
    Protected Sub Pump(ByVal condition As Func(Of Boolean))
        Dim watch = Stopwatch.StartNew()
        While Not condition() AndAlso watch.ElapsedMilliseconds < 10000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Protected Shared Function Find(ByVal parent As Control, ByVal text As String) As Button
        Dim found = parent.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = text)
        For Each child As Control In parent.Controls
            If found IsNot Nothing Then Exit For
            found = Find(child, text)
        Next
        Return found
    End Function

    Protected Shared Sub Click(ByVal parent As Control, ByVal text As String)
        Find(parent, text).PerformClick()
    End Sub

    ''' <summary>Keys the text on a keyboard form, then Enter.</summary>
    Protected Shared Sub KeyIn(ByVal keyboard As frmNumericKeyBoard, ByVal keys As String)
        For Each key In keys
            Click(keyboard.pnlKeys, key)
        Next
        keyboard.btnEnter.PerformClick()
    End Sub

    ''' <summary>The form that the kiosk shows now in its left panel.</summary>
    Protected Shared Function Child(Of T As Form)(ByVal kiosk As frmUserInterfaceParent) As T
        Return kiosk.SplitContainer2.Panel1.Controls.OfType(Of T)().Single(Function(f) Not f.IsDisposed)
    End Function

    Protected Shared Function Rows(ByVal sql As String) As DataRowCollection
        Return returnSQLDataset(sql, "Result").Tables(0).Rows
    End Function

    ''' <summary>Runs test SQL with its values as parameters @p0, @p1, ...</summary>
    Protected Shared Sub Execute(ByVal sql As String, ByVal ParamArray values As Object())
        Using connection As New SqlConnection(gConnectionString)
            Dim command As New SqlCommand(sql, connection)
            For i = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, If(TypeOf values(i) Is Date, Format(values(i), "yyyy-MM-dd HH:mm:ss"), CStr(values(i))))
            Next
            connection.Open()
            command.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm In m_Forms
            ' The clock screens re-arm their own timers, which would otherwise go on ticking.
            Dim timerField = frm.GetType().GetField("_tmrTimer", BindingFlags.NonPublic Or BindingFlags.Instance)
            If timerField IsNot Nothing Then CType(timerField.GetValue(frm), Timer).Enabled = False
            frm.Dispose()
        Next
    End Sub
End Class
