' Starts the program. It first ends other running copies of itself, then seeds the required
' transaction types, then opens the operator or back-end main form chosen by the Mode setting. Its
' module fields hold configuration read once and state shared with mdlGeneralMethods.
Imports System.Windows.Forms
Imports System.Configuration

Module mdlStartUp
    ''' <summary>
    ''' Read from app settings when the module is first used. GetLastTransaction joins gDayStartHour
    ''' to today's date, so it must be a time of day.
    ''' </summary>
    Public gDayStartHour As String = ConfigurationManager.AppSettings("DayStart")
    Public gConnectionString As String = ConfigurationManager.AppSettings("ConnectionString")
    Public gdblDefaultHoursPerDay As Double = ConfigurationManager.AppSettings("DefaultHoursPerDay")
    Public gContact As String
    Public gJobNumber As String
    Public gContactID As Long
    Public gKeyBoardResult As String
    Public gUserID As Long
    Public gMessageID As Long
    Public gJobID As Long
    Public gMessage As String

    ''' <summary>
    ''' SaveTransactionRecord maps each member to a description seeded at startup.
    ''' </summary>
    Public Enum acAction
        Start_Shift
        End_Shift
        Start_Break
        End_Break
        Start_Job
        End_Job
    End Enum

    ''' <summary>
    ''' Seeding must succeed before a form runs. Any exception is shown and Main returns, which ends
    ''' the program.
    ''' </summary>
    Public Sub Main()
        Try

            KillProces()

            InsertProgramRequiredLookupData()

            Dim strMode As String

            strMode = ConfigurationManager.AppSettings("Mode")
            Select Case strMode
                Case "Operator"
                    Application.Run(New frmUserInterfaceParent)
                Case "BackEnd"
                    Application.Run(New frmParent)
                Case Else
                    MessageBox.Show("Error application mode setting is incorrect", "Operating Mode Setting")
                    Application.Exit()
            End Select

        Catch ex As Exception
            MessageBox.Show("Startup Main : " & ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Ends every other process with this one's name, so the newest launch replaces earlier ones.
    ''' </summary>
    Private Sub KillProces()
        Dim allProcces As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses

        For Each singleproc As System.Diagnostics.Process In allProcces
            If singleproc.ProcessName = System.Diagnostics.Process.GetCurrentProcess.ProcessName Then
                If singleproc.Id <> System.Diagnostics.Process.GetCurrentProcess.Id Then
                    ' One that has just exited, or that this user has no right to end, is left running.
                    Try
                        singleproc.Kill()
                    Catch ex As System.ComponentModel.Win32Exception
                    Catch ex As InvalidOperationException
                    End Try
                End If
            End If
        Next
    End Sub


End Module
