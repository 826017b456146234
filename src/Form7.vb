''' <summary>
''' Shows the ESN lines of the serial log in a three-column grid and lets the user edit a record's
''' status or delete records. load_data collects the lines, load_dataView splits each on "|" into a
''' row, and the menu handlers pass the current row to TextDB_Edit_data or TextDB_Delete_data, which
''' rewrite the file, and then reload the grid. Status line breaks are stored as "`,`" so each
''' record stays on one file line.
''' </summary>
Public Class Form7
    Enum gridStatus As Byte
        SERIAL_NUMBER = 0
        RECORDED_SERIAL_DATE
        STATUS
    End Enum
    Dim path As String = Form1.RootUserFolder + "\serial_log.txt"
    Dim selected_row As Integer
    Dim selected_col As Integer

    Private Sub Form7_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = progTitle + " - " + progVersion + "    ESN - Data Viewer"
        Call load_dataView()
    End Sub
    Private Sub load_dataView()
        With sn_dgrid.Columns
            Dim readed As String() = load_data()
            sn_dgrid.Rows.Clear()
            sn_dgrid.AllowUserToResizeRows = True
            Dim lines As String() = {"", "", ""}

            .Item(0).HeaderText = "Serial Number"
            .Item(1).HeaderText = "Recorded Serial Date"
            .Item(2).HeaderText = "Status"
            ' load_data leaves an unset Nothing element after its last kept line, so the loop
            ' stops there; the empty string returned when the file can't be read also equals
            ' Nothing in VB.
            For Each s As String In readed
                If s = Nothing Then
                    Exit For
                End If
                lines = s.Split("|")
                ' A record with an empty third field, such as "ESN1|date|", is shown as "OK".
                If lines(2).Length = 0 Then
                    lines(2) = "OK" ' default field status
                End If
                ' The "`,`" tokens become real line breaks for display, and
                ' EditToolStripMenuItem_Click turns them back before saving.
                lines(2) = lines(2).Replace("`,`", vbNewLine)
                sn_dgrid.Rows.Add(lines)
            Next
        End With
    End Sub

    Private Function load_data() As String()
        Dim temp As String() = {""}
        Dim line As String
        Try
            ' ReadAllText throws if the file is missing, which sends control to the Catch.
            My.Computer.FileSystem.ReadAllText(path) 'Test if log file exist
            With My.Computer.FileSystem.OpenTextFileReader(path)
                Dim count As Integer = 0

                ' An empty file reads no line, and the reader is closed below.
                Do Until .EndOfStream
                    line = .ReadLine
                    If line.StartsWith("ESN") Then
                        temp(count) = line
                        count += 1
                        ' The array stays one element longer than the number of kept lines; with
                        ' two ESN lines it ends at length 3 with temp(2) unset.
                        ReDim Preserve temp(count)
                    End If
                Loop
                .Close()
            End With
            Return temp
        Catch ex As Exception
            Return temp
        End Try
    End Function
    ''' <summary>
    ''' Replaces every line whose serial field matches data(0) with the three given fields and
    ''' rewrites the whole file only if at least one line matched; the result says whether any did.
    ''' </summary>
    Private Function TextDB_Edit_data(ByVal data As String()) As Boolean
        Dim readed As New System.Text.StringBuilder
        With My.Computer.FileSystem.OpenTextFileReader(path)
            Dim line As String
            Dim result As Boolean = False
            Do
                line = .ReadLine
                ' The serial must be followed by its "|", so a longer serial that begins with it is kept.
                If line.StartsWith(data(0) + "|") Then
                    readed.AppendLine(data(0) + "|" + data(1) + "|" + data(2))
                    result = True
                Else 'no serial value to edit so keep the same data
                    readed.AppendLine(line)
                End If
            Loop Until .EndOfStream = True
            .Close()
            If result = True Then 'if true rewrite all saved datas using new data
                My.Computer.FileSystem.WriteAllText(path, readed.ToString, False)
            End If
            readed = Nothing
            Return result
        End With
    End Function
    ''' <summary>
    ''' Drops the first line whose serial matches data(0) without asking and asks before dropping
    ''' each later match, keeping it on Cancel; the file is rewritten only if something matched.
    ''' </summary>
    Private Function TextDB_Delete_data(ByVal data As String()) As Boolean
        Dim readed As New System.Text.StringBuilder
        With My.Computer.FileSystem.OpenTextFileReader(path)
            Dim line As String
            Dim result As Boolean = False
            Dim counter As Integer = 0 ' serial number repeat count
            Do
                line = .ReadLine
                If line.StartsWith(data(0) + "|") Then
                    counter += 1 ' more serial number repeat count
                    result = True
                    If counter > 1 Then
                        If MsgBox("More than one data record was found." + vbNewLine + "You woul'd like to remove (" + CStr(counter) + ") too?", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, progTitle) <> MsgBoxResult.Ok Then
                            readed.AppendLine(line) 'Keep the current line in the StringBuilder
                        End If
                    End If
                Else 'no serial value to delete so keep the same data
                    readed.AppendLine(line)
                End If
            Loop Until .EndOfStream = True
            .Close()
            If result = True Then 'if true rewrite all saved datas without the deleted data
                My.Computer.FileSystem.WriteAllText(path, readed.ToString, False)
            End If
            readed = Nothing
            Return result
        End With
    End Function

    Private Sub Form7_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        With sn_dgrid.Columns
            ' Fits the form around the three columns and the grid with fixed margins, so any size
            ' the user drags to is replaced.
            Me.Width = .Item(0).Width + .Item(1).Width + .Item(2).Width + 62
            Me.Height = sn_dgrid.Height + 25

        End With
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        selected_row = sn_dgrid.CurrentRow.Index
        Dim line As String() = {sn_dgrid(0, selected_row).Value, sn_dgrid(1, selected_row).Value, sn_dgrid(2, selected_row).Value}
        If TextDB_Delete_data(line) = True Then
            Call load_dataView()
        End If
    End Sub

    Private Sub EditToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditToolStripMenuItem.Click
        selected_row = sn_dgrid.CurrentRow.Index
        Dim newline As String() = {"", "", ""}
        ' Column 2 holds the status text with real line breaks; Form8 reads it from edit_serial
        ' and writes the result back there.
        edit_serial = CType(sn_dgrid(gridStatus.STATUS, selected_row).Value, String)
        Form8.ShowDialog(Me)
        ' Form8 sets edit_serial to "" on Cancel, so an empty result, including a cleared text
        ' box, leaves the file unchanged.
        If edit_serial <> "" Then
            newline(0) = sn_dgrid.Item(0, selected_row).Value
            newline(1) = sn_dgrid.Item(1, selected_row).Value
            ' Line breaks are encoded back to "`,`" so the record stays on one line of the file.
            newline(2) = edit_serial.Replace(vbNewLine, "`,`")
            TextDB_Edit_data(newline)
            Call load_dataView()
        End If
    End Sub
End Class
