' Runs the program's exit in a process of its own, as OnExit ends the process: "exit" picks a
' time window and AH and presses Exit; "show" starts again and prints what the form then shows.
Module ExitRunner

    Sub Main(ByVal args As String())
        BoardSimExe = args(1)
        StartProgram()
        If args(0) = "exit" Then
            OnUi(Sub()
                     MainForm.combgraphXaxisselect.SelectedIndex = 2
                     MainForm.txtAH.Text = "3.5"
                     MainForm.cmdexit.PerformClick()
                 End Sub)
        Else
            Console.WriteLine(OnUi(Function() MainForm.combgraphXaxisselect.SelectedIndex & " " & MainForm.txtAH.Text & " " & MainForm.txtbatteryfileinuse.Text))
        End If
    End Sub

End Module
