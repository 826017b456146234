Imports System.IO

''' <summary>
''' The car data base window (Form5) in its three modes, opened from the main window's menu.
''' </summary>
Public Class DataBaseTests

    ''' <summary>
    ''' Double-clicks 2 pixels inside the given cell of Form5's grid, which must show TextBox1 as
    ''' the in-place editor, then types the text and sends one key press; callers pass Return to
    ''' save or Escape to cancel, and the 100 ms pump lets the key handler and any message box it
    ''' opens finish before the caller reads db.xml.
    ''' </summary>
    Private Shared Sub EditCell(ByVal row As Integer, ByVal column As Integer, ByVal text As String, ByVal key As Char)
        With Forms.Form5
            Dim cell As Rectangle = .ListView1.Items(row).SubItems(column).Bounds
            UI.Raise(.ListView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, cell.Left + 2, cell.Top + 2, 0))
            ' A click that misses every cell leaves the editor hidden, so the test stops here
            ' rather than typing into a box nobody reads.
            Assert.True(.TextBox1.Visible)
            .TextBox1.Text = text
            UI.Raise(.TextBox1, "OnKeyPress", New KeyPressEventArgs(key))
            UI.Pump(100)
        End With
    End Sub

    <Fact>
    Public Sub AddCar_EnterSaves_EscapeCancels_EmptyRefused_NewRowsVanish()
        UI.Run(Sub()
                   ' No cars are given, so no db.xml exists yet; Add Car must create it with one
                   ' default row, which CarsInFile reads back as Type,KmFactor,Year,INFO,Image:
                   ' "New,0,0,no,no".
                   Dim folder = UI.Start()
                   Forms.Form1.AddCarToolStripMenuItem.PerformClick()
                   UI.Pump(200)
                   Assert.Equal({"New,0,0,no,no"}, UI.CarsInFile(folder))

                   ' Return in columns 1 and 2 saves model and Km factor, while Escape in column 3
                   ' drops the typed 9, so Year stays 0.
                   EditCell(0, 1, "Golf", ChrW(Keys.Return))
                   EditCell(0, 2, "4.5", ChrW(Keys.Return))
                   EditCell(0, 3, "9", ChrW(Keys.Escape))
                   ' The answer is queued before the edit because the message box is modal and
                   ' opens inside the key handler; said() is read only after the box has closed.
                   Dim said = UI.AnswerMessage("OK")
                   ' An empty cell confirmed with Return is refused with a message and nothing is
                   ' written, so the file still reads Golf,4.5,0.
                   EditCell(0, 3, "", ChrW(Keys.Return))
                   Assert.Contains("Please enter a data", said())
                   Assert.Equal({"Golf,4.5,0,no,no"}, UI.CarsInFile(folder))

                   ' Adding from this window gives a second grid row; entering its year does not
                   ' put it into db.xml.
                   Forms.Form5.AddNewToolStripMenuItem.PerformClick()
                   Assert.Equal(2, Forms.Form5.ListView1.Items.Count)
                   EditCell(1, 3, "2001", ChrW(Keys.Return))
                   ' Without a window manager nothing is activated, so the focus change is raised here.
                   UI.Raise(Forms.Form5, "OnDeactivate", EventArgs.Empty)
                   ' Form5 losing focus is expected to drop the unsaved new row and Form1 gaining
                   ' it to reload its cars, so the file, the grid (back to 1 row) and the main
                   ' window's car box all hold Golf only.
                   UI.Raise(Forms.Form1, "OnActivated", EventArgs.Empty)
                   Assert.Equal({"Golf,4.5,0,no,no"}, UI.CarsInFile(folder))
                   Assert.Equal(1, Forms.Form5.ListView1.Items.Count)
                   Assert.Equal({"Golf"}, Forms.Form1.cmb_car.Items.Cast(Of String).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub EditCar_EnterSavesTheCellOfThatCarOnly()
        UI.Run(Sub()
                   ' Both cars share model and Km factor and differ only in year, so an edit that
                   ' found its car by model alone would change the wrong one.
                   Dim folder = UI.Start("Golf,4.5,1998", "Golf,4.5,2004")
                   Forms.Form1.EditCarToolStripMenuItem.PerformClick()
                   UI.Pump(200)
                   EditCell(1, 2, "5.2", ChrW(Keys.Return))
                   ' Only the second car's KmFactor moves from 4.5 to 5.2; the first keeps 4.5.
                   Assert.Equal({"Golf,4.5,1998,no,no", "Golf,5.2,2004,no,no"}, UI.CarsInFile(folder))
                   EditCell(1, 3, "2005", ChrW(Keys.Return))
                   Assert.Equal({"Golf,4.5,1998,no,no", "Golf,5.2,2005,no,no"}, UI.CarsInFile(folder))

                   ' A double click below the rows, then another mode closes this window.
                   UI.Raise(Forms.Form5.ListView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, Forms.Form5.ListView1.Height - 5, 0))
                   ' Switching Form1 to remove mode closes and reopens this window; 2 rows still
                   ' present show the double click on empty space neither changed nor removed
                   ' anything.
                   Forms.Form1.RemoveCarToolStripMenuItem.PerformClick()
                   Assert.Equal(2, Forms.Form5.ListView1.Items.Count)
               End Sub)
    End Sub

    ''' <summary>
    ''' Opens Add-Info on the selected row; the dialog is answered by answer.
    ''' </summary>
    Private Shared Sub AddInfo(ByVal answer As Action(Of EletronicFoot.dlg_info))
        ' Queued before the click because the dialog opens modally inside PerformClick;
        ' UI.Answer's timer still ticks in the dialog's own message loop and answers it there.
        UI.Answer("dlg_info", Sub(f) answer(DirectCast(f, EletronicFoot.dlg_info)))
        Forms.Form5.info_ToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the confirmation by setting chk_delete to deleteFiles and clicking Yes, then pumps
    ''' 100 ms so the removal is done before the caller checks files and grid.
    ''' </summary>
    Private Shared Sub RemoveInfo(ByVal deleteFiles As Boolean)
        UI.Answer("msg_box", Sub(f)
                                 Dim box = DirectCast(f, EletronicFoot.msg_box)
                                 box.chk_delete.Checked = deleteFiles
                                 box.btn_yes.PerformClick()
                             End Sub)
        Forms.Form5.RemoveInfoToolStripMenuItem.PerformClick()
        UI.Pump(100)
    End Sub

    <Fact>
    Public Sub CarInfo_AddTypedOrExisting_AddImage_View_Remove()
        UI.Run(Sub()
                   Dim folder = UI.Start("Golf,4.5,1998")
                   ' The note's name joins model and year, Golf and 1998, under info; the picture
                   ' goes into a folder of that name under info\img.
                   Dim note = Path.Combine(folder, "info", "Golf1998.eft")
                   Dim picture = Path.Combine(folder, "info", "img", "Golf1998", "car.png")
                   Dim existing = Path.Combine(folder, "other.eft")
                   ' Source files for the "existing note" and image picks, placed in the user
                   ' folder outside info.
                   File.WriteAllText(existing, "existing note")
                   File.WriteAllText(Path.Combine(folder, "car.png"), "picture")
                   Forms.Form1.EditCarToolStripMenuItem.PerformClick()
                   UI.Pump(200)
                   ' Add-Info, view and Remove-Info act on the selected row, so row 0 is selected
                   ' first.
                   Forms.Form5.ListView1.Items(0).Selected = True

                   AddInfo(Sub(d)
                               d.txt_info.Text = "typed note"
                               d.btn_OK.PerformClick()
                           End Sub)
                   Assert.Equal("typed note", File.ReadAllText(note))
                   ' Column 8 of the grid shows whether the car has info.
                   Assert.Equal("Yes", Forms.Form5.ListView1.Items(0).SubItems(8).Text)

                   ' Each AnswerFile serves one file dialog only, since its timer stops after the
                   ' first match, so one is queued right before each button that opens a dialog.
                   AddInfo(Sub(d)
                               UI.AnswerFile(existing)
                               d.Button1.PerformClick()
                               UI.AnswerFile(Path.Combine(folder, "car.png"))
                               d.btn_addimg.PerformClick()
                               d.btn_OK.PerformClick()
                           End Sub)
                   ' The picked file's text replaces the typed note at the same path, and the
                   ' picture is copied into the car's image folder.
                   Assert.Equal("existing note", File.ReadAllText(note))
                   Assert.Equal("picture", File.ReadAllText(picture))
                   ' With both INFO and Image set, no field of the row reads "no".
                   Assert.DoesNotContain(",no", UI.CarsInFile(folder)(0))

                   Dim shown As String = Nothing
                   UI.Answer("dlg_info", Sub(f)
                                             Dim d = DirectCast(f, EletronicFoot.dlg_info)
                                             ' The viewer's note text and its image button's
                                             ' visibility are joined into one string before Cancel
                                             ' closes it.
                                             shown = d.txt_info.Text & "|" & d.btn_image.Visible
                                             d.btn_Cancel.PerformClick()
                                         End Sub)
                   Forms.Form5.ToolStripMenuItem1.PerformClick()
                   Assert.Equal("existing note|True", shown)

                   ' Removing only the link keeps the files; ticking the box deletes them too.
                   RemoveInfo(False)
                   ' Image is the row's last field, so ",no," can only match INFO, which must be
                   ' back to "no".
                   Assert.Equal("no", Forms.Form5.ListView1.Items(0).SubItems(8).Text)
                   Assert.Contains(",no,", UI.CarsInFile(folder)(0))
                   Assert.True(File.Exists(note) And File.Exists(picture))
                   AddInfo(Sub(d)
                               d.txt_info.Text = "again"
                               d.btn_OK.PerformClick()
                           End Sub)
                   ' Info is added again so that removing with the box ticked has a link whose
                   ' files it can delete.
                   RemoveInfo(True)
                   Assert.Equal("Golf,4.5,1998,no,no", UI.CarsInFile(folder)(0))
                   Assert.False(File.Exists(note) Or File.Exists(picture))
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveCar_SelectedRowsLeaveFileAndGrid()
        UI.Run(Sub()
                   ' Two cars share model A; rows 2 and 3, C and the second A, are selected.
                   Dim folder = UI.Start("A,1,2001", "B,2,2002", "C,3,2003", "A,4,2004")
                   Forms.Form1.RemoveCarToolStripMenuItem.PerformClick()
                   UI.Pump(200)
                   Forms.Form5.ListView1.Items(2).Selected = True
                   Forms.Form5.ListView1.Items(3).Selected = True
                   Forms.Form5.RemoveItemToolStripMenuItem.PerformClick()
                   ' The first A car, KmFactor 1, stays, so removal goes by row and not by model.
                   Assert.Equal({"A,1,2001,no,no", "B,2,2002,no,no"}, UI.CarsInFile(folder))
                   Assert.Equal(2, Forms.Form5.ListView1.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Sort_NumbersAsNumbers_SecondClickReverses()
        UI.Run(Sub()
                   ' As text "10" sorts before "4.5" and "9.5"; as numbers 4.5 < 9.5 < 10, which
                   ' orders the models C, B, A.
                   UI.Start("A,10,2001", "B,9.5,1999", "C,4.5,2010")
                   Forms.Form1.EditCarToolStripMenuItem.PerformClick()
                   UI.Pump(200)
                   ' Reads column 1, the model, of each row in grid order, e.g. "CBA".
                   Dim order = Function() String.Join("", Forms.Form5.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                   UI.Raise(Forms.Form5.ListView1, "OnColumnClick", New ColumnClickEventArgs(2))
                   Assert.Equal("CBA", order())
                   ' A second click on the same column sorts descending and adds the « mark to the
                   ' Km/Fac header.
                   UI.Raise(Forms.Form5.ListView1, "OnColumnClick", New ColumnClickEventArgs(2))
                   Assert.Equal("ABC", order())
                   Assert.Equal("Km/Fac " & ChrW(171), Forms.Form5.ColumnHeader3.Text)
                   ' Column 3, the year, sorts 1999, 2001, 2010 ascending, and the mark leaves the
                   ' Km/Fac header.
                   UI.Raise(Forms.Form5.ListView1, "OnColumnClick", New ColumnClickEventArgs(3))
                   Assert.Equal("BAC", order())
                   Assert.Equal("Km/Fac", Forms.Form5.ColumnHeader3.Text)
               End Sub)
    End Sub
End Class
