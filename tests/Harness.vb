Imports System.Collections.Concurrent
Imports System.Diagnostics
Imports System.IO
Imports System.Threading
Imports bq76PL455AQ1_GUI.My

' Runs the program's code on one thread of its own (its default form instances live there), and
' starts the program, as Device_Load does, on the board stand-in of stubs/BoardSim.
Public Module Harness

    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread
    Private board As Process
    Private boardArgs As String
    Public PortPath As String
    Public BoardSimExe As String = Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "stubs", "BoardSim", "bin", "Debug", "net48", "BoardSim.exe")
    ' Message boxes shown so far, as "caption: text", and the answer the next ones get.
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK

    ' The program's main form (its default instance on the program's thread).
    Public ReadOnly Property MainForm As Device
        Get
            Return MyProject.Forms.Device
        End Get
    End Property

    ' Runs action on the program's thread and waits for it; its exception is rethrown here.
    Public Sub OnUi(ByVal action As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each a As Action In work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
            OnUi(AddressOf StartDialogCloser)
        End If
        Dim err As Exception = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             action()
                             Application.DoEvents()
                         Catch ex As Exception
                             err = ex
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If err IsNot Nothing Then Throw New Exception(err.ToString())
    End Sub

    Public Function OnUi(Of T)(ByVal f As Func(Of T)) As T
        Dim r As T
        OnUi(Sub() r = f())
        Return r
    End Function

    ' Answers every message box (any form that is not one of the program's) with Answer.
    Private Sub StartDialogCloser()
        Dim closer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If TypeOf f Is Device OrElse f.GetType().Assembly Is GetType(Device).Assembly Then Continue For
                                        Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        Messages.Add(f.Text & ": " & If(text Is Nothing, "", text.GetValue(f)))
                                        f.DialogResult = Answer
                                    Next
                                End Sub
        closer.Start()
    End Sub

    ' Starts the stand-in with args (unless it runs with them) and the program on its port, as
    ' Device_Load does; a program already running on that port is kept.
    Public Sub StartProgram(Optional ByVal args As String = "--boards 2 --no-drift")
        If board Is Nothing OrElse boardArgs <> args OrElse board.HasExited Then
            If board IsNot Nothing AndAlso Not board.HasExited Then
                board.Kill()
                board.WaitForExit()
            End If
            board = Process.Start(New ProcessStartInfo("mono", """" & BoardSimExe & """ --parent " & Process.GetCurrentProcess().Id & " " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            boardArgs = args
            PortPath = board.StandardOutput.ReadLine()
        End If
        OnUi(Sub()
                 If MainForm.Visible AndAlso MainForm.SerialPort1.PortName = PortPath Then Return
                 COMM_PORT_ACCEPTED = True
                 If MainForm.Visible Then
                     MainForm.SerialPort1.Close()
                     MainForm.SerialPort1.PortName = PortPath
                     MainForm.SerialPort1.Open()
                     DoAutoAddressing(False)
                 Else
                     MyProject.Application.SplashScreen = New SplashScreen1()
                     ' The test host's folder is not the program's: the battery file is the remembered one.
                     MySettings.Default.User_Last_BAT_File_Location = Path.Combine(AppContext.BaseDirectory, "Modified_LFP.bty")
                     MainForm.SerialPort1.PortName = PortPath
                     MainForm.Show()
                     MyProject.Forms.frmcomselect.Hide()
                 End If
             End Sub)
    End Sub

End Module
