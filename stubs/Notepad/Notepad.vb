' Stand-in for the host program Notepad (notepad.exe), which the script "Edit" button starts with
' a file name: it shows that file in a text box and saves it back with File > Save (Ctrl+S).
' Like Notepad, it takes the whole command line as the file name.
Imports System.IO
Imports System.Windows.Forms

Module Notepad

    Sub Main(ByVal args() As String)
        Dim fileName As String = String.Join(" ", args)
        Dim form As New Form With {.Text = Path.GetFileName(fileName) & " - Notepad", .Width = 600, .Height = 400}
        Dim text As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Name = "text"}
        Dim menu As New MenuStrip()
        Dim fileMenu As New ToolStripMenuItem("&File")
        Dim save As New ToolStripMenuItem("&Save", Nothing, Sub() File.WriteAllText(fileName, text.Text)) With {.ShortcutKeys = Keys.Control Or Keys.S}
        If File.Exists(fileName) Then text.Text = File.ReadAllText(fileName)
        fileMenu.DropDownItems.Add(save)
        menu.Items.Add(fileMenu)
        form.Controls.Add(text)
        form.Controls.Add(menu)
        form.MainMenuStrip = menu
        Application.Run(form)
    End Sub

End Module
