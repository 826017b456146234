Imports System.IO

''' <summary>
''' The car data base window (Form5) in its three modes, opened from the main window's menu.
''' </summary>
Public Class DataBaseTests

    Private Shared Sub EditCell(ByVal row As Integer, ByVal column As Integer, ByVal text As String, ByVal key As Char)
        With Forms.Form5
            Dim cell As Rectangle = .ListView1.Items(row).SubItems(column).Bounds
            UI.Raise(.ListView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, cell.Left + 2, cell.Top + 2, 0))
            Assert.True(.TextBox1.Visible)
            .TextBox1.Text = text
            UI.Raise(.TextBox1, "OnKeyPress", New KeyPressEventArgs(key))
            UI.Pump(100)
        End With
    End Sub

    <Fact>
    Public Sub AddCar_EnterSaves_EscapeCancels_EmptyRefused_NewRowsVanish()
        UI.Run(Sub()
                   Dim folder = UI.Start()
                   Forms.Form1.AddCarToolStripMenuItem.PerformClick()
                   UI.Pump(200)
                   Assert.Equal({"New,0,0,no,no"}, UI.CarsInFile(folder))

                   EditCell(0, 1, "Golf", ChrW(Keys.Return))
                   EditCell(0, 2, "4.5", ChrW(Keys.Return))
                   EditCell(0, 3, "9", ChrW(Keys.Escape))
                   Dim said = UI.AnswerMessage("OK")
                   EditCell(0, 3, "", ChrW(Keys.Return))
                   Assert.Contains("Please enter a data", said())
                   Assert.Equal({"Golf,4.5,0,no,no"}, UI.CarsInFile(folder))

                   Forms.Form5.AddNewToolStripMenuItem.PerformClick()
                   Assert.Equal(2, Forms.Form5.ListView1.Items.Count)
                   ' Without a window manager nothing is activated, so the focus change is raised here.
                   UI.Raise(Forms.Form5, "OnDeactivate", EventArgs.Empty)
                   UI.Raise(Forms.Form1, "OnActivated", EventArgs.Empty)
                   Assert.Equal({"Golf,4.5,0,no,no"}, UI.CarsInFile(folder))
                   Assert.Equal({"Golf"}, Forms.Form1.cmb_car.Items.Cast(Of String).ToArray())
               End Sub)
    End Sub
End Class
