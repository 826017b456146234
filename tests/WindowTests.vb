Imports System.IO

''' <summary>
''' The start, the about box, the car in use, the 64-bit warning's choice and the serial log.
''' </summary>
Public Class WindowTests

    ''' <summary>
    ''' Starts the built program as a separate mono process and then shows the form inside the test,
    ''' checking that it creates its user folder and sets its title.
    ''' </summary>
    <Fact>
    Public Sub Start_ProgramOpensForm1AndMakesItsFolder()
        Dim program = Process.Start(New ProcessStartInfo("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EletronicFoot.exe")) With {.UseShellExecute = False})
        ' WaitForExit returns False when the process is still alive after 4000 ms, so ran is True
        ' only if the program survived its start; it is then killed so no stray process is left
        ' behind.
        Dim ran = Not program.WaitForExit(4000)
        If ran Then program.Kill()
        Assert.True(ran, "the program ended at start")
        UI.Run(Sub()
                   ' A new GUID in "N" form gives a folder name that cannot already exist, so the
                   ' later Directory.Exists check proves that showing the form created it.
                   Dim folder = Path.Combine(Path.GetTempPath(), "eft-" & Guid.NewGuid().ToString("N"), "EletronicFoot")
                   ' Set before Show, because the folder is checked right after Show returns.
                   Forms.Form1.RootUserFolder = folder
                   Forms.Form1.Show()
                   Assert.True(Directory.Exists(folder))
                   Assert.Equal("Eletronic Foot - 1.0.0.0", Forms.Form1.Text)
                   ' The 64-bit warning belongs to Windows.
                   Assert.Equal(1, Application.OpenForms.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsTitlePlatformVersionCopyright_ClickCloses()
        UI.Run(Sub()
                   UI.Start()
                   Dim shown As String = Nothing
                   ' The handler copies the three labels into one "|"-joined string while the
                   ' dialog is open, then clicks the title, so the texts can still be checked
                   ' after the dialog closes.
                   UI.Answer("frmAbout", Sub(f)
                                             With DirectCast(f, EletronicFoot.frmAbout)
                                                 shown = .ApplicationTitle.Text & "|" & .Version.Text & "|" & .Copyright.Text
                                                 UI.Raise(.ApplicationTitle, "OnClick", EventArgs.Empty)
                                             End With
                                         End Sub)
                   Forms.Form1.AboutToolStripMenuItem.PerformClick()
                   Dim parts = shown.Split("|"c)
                   ' The title line is followed by a line break, and the platform text appears
                   ' somewhere in that same label.
                   Assert.StartsWith("Eletronic Foot" & vbCrLf, parts(0))
                   Assert.Contains("Platform: " & My.Computer.Info.OSPlatform, parts(0))
                   Assert.Equal("Eletronic Foot - 1.0.0.0", parts(1))
                   Assert.Equal("ZENLERIX TECHNOLOGY.", parts(2))
                   ' Clicking the title must have hidden the about box by the time PerformClick
                   ' returns.
                   Assert.False(Forms.frmAbout.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChooseCar_SetsKmFactorKeptForTheNextStart()
        UI.Run(Sub()
                   ' Each car record is name, km factor and year; only the names reach the combo
                   ' box, in the given order.
                   UI.Start("Golf,4.5,1998", "Polo,6.25,2005")
                   Assert.Equal({"Golf", "Polo"}, Forms.Form1.cmb_car.Items.Cast(Of String).ToArray())
                   ' Selecting index 1 picks Polo, so its factor 6.25 becomes the current km
                   ' factor.
                   Forms.Form1.cmb_car.SelectedIndex = 1
                   Assert.Equal(6.25D, Forms.Form1.hz_km_actual)
                   ' Settings come back from the file, defaults included, as at the next start.
                   EletronicFoot.MySettings.Default.Reload()
                   ' The factor is stored as the string "6.25", and serial_max keeps its default
                   ' "1000" because nothing here changes it.
                   Assert.Equal("6.25", EletronicFoot.MySettings.Default.Km_Hz)
                   Assert.Equal("1000", EletronicFoot.MySettings.Default.serial_max)
                   ' A fresh Form1 reads the saved factor, so it starts with 6.25 without any
                   ' selection.
                   Using restarted As New EletronicFoot.Form1
                       Assert.Equal(6.25D, restarted.hz_km_actual)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Warning64_ContinueWithTheBoxTickedIsSaved()
        UI.Run(Sub()
                   Using warning As New EletronicFoot.foundwin64
                       ' The box is ticked before OK, so the click stores noshow as True.
                       warning.chkbox_noinfo.Checked = True
                       UI.Raise(warning.OK_Button, "OnClick", EventArgs.Empty)
                   End Using
                   EletronicFoot.MySettings.Default.Reload()
                   Assert.True(EletronicFoot.MySettings.Default.noshow)
                   ' Reset and saved so later runs show the warning again.
                   EletronicFoot.MySettings.Default.noshow = False
                   EletronicFoot.MySettings.Default.Save()
               End Sub)
    End Sub

    <Fact>
    Public Sub SerialLog_ListsESNRecords_EditWritesBack_DeleteRemoves()
        UI.Run(Sub()
                   Dim folder = UI.Start()
                   Dim log = Path.Combine(folder, "serial_log.txt")
                   ' Records are serial|date|note. The line without a separator is not listed, an
                   ' empty note shows as "OK", and "`,`" inside a note becomes a line break in the
                   ' grid.
                   File.WriteAllLines(log, {"ESN0001|2026-01-01|", "recorded by the tool", "ESN00031|2026-01-04|longer", "ESN0002|2026-01-02|checked`,`twice", "ESN0003|2026-01-03|old"})
                   Forms.Form1.SerialLogToolStripMenuItem.PerformClick()
                   With Forms.Form7
                       ' Joins the serial (column 0) and the note (column 2) of each real row with
                       ' "/", leaving out the new-row placeholder.
                       Dim rows = Function() String.Join("/", .sn_dgrid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(0).Value & "|" & r.Cells(2).Value))
                       Assert.Equal("ESN0001|OK/ESN00031|longer/ESN0002|checked" & vbCrLf & "twice/ESN0003|old", rows())

                       ' Column 2, row 3 is the note of ESN0003.
                       .sn_dgrid.CurrentCell = .sn_dgrid(2, 3)
                       UI.Answer("Form8", Sub(f)
                                              Assert.Equal("old", Forms.Form8.txt_edit.Text)
                                              Forms.Form8.txt_edit.Text = "new" & vbCrLf & "text"
                                              Forms.Form8.btn_ok.PerformClick()
                                          End Sub)
                       .EditToolStripMenuItem.PerformClick()
                       ' The line break is written back as "`,`". ESN00031 also begins with
                       ' "ESN0003", yet its line is left unchanged.
                       Assert.Contains("ESN0003|2026-01-03|new`,`text", File.ReadAllLines(log))
                       Assert.Contains("ESN00031|2026-01-04|longer", File.ReadAllLines(log))

                       Dim before = File.ReadAllText(log)
                       ' Row 2 is ESN0002. Cancelling its edit must leave the file identical byte
                       ' for byte.
                       .sn_dgrid.CurrentCell = .sn_dgrid(2, 2)
                       UI.Answer("Form8", Sub(f) Forms.Form8.btn_Cancel.PerformClick())
                       .EditToolStripMenuItem.PerformClick()
                       Assert.Equal(before, File.ReadAllText(log))

                       ' Another serial that begins with this one is neither asked about nor removed.
                       Dim asked = UI.AnswerMessage("Cancel")
                       .sn_dgrid.CurrentCell = .sn_dgrid(2, 3)
                       .DeleteToolStripMenuItem.PerformClick()
                       Assert.Null(asked())
                       ' Only the ESN0003 line is gone. The other lines keep their order,
                       ' including the one without a separator.
                       Assert.Equal({"ESN0001|2026-01-01|", "recorded by the tool", "ESN00031|2026-01-04|longer", "ESN0002|2026-01-02|checked`,`twice"}, File.ReadAllLines(log))
                       ' The grid drops the same row, leaving three records.
                       Assert.Equal("ESN0001|OK/ESN00031|longer/ESN0002|checked" & vbCrLf & "twice", rows())
                   End With
               End Sub)
    End Sub
End Class
