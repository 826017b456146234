Imports System.IO

Module CSV_MODULE

    'Finds the first unoccupied line in the CSV spreadsheet file:
    Public Function finds_line_available_for_importcsv(ByVal path_csvfile As String) As Integer
        Dim array_linha() As String

        array_linha = File.ReadAllLines(path_csvfile)

        ' Returns the line count, the index of the first free line; an empty file gives 0.
        Return array_linha.Length

    End Function

    'Returns a columns of CSV file converted to float
    Public Function importcsv(ByVal path_csvfile As String, ByVal column_csvfile As Integer, ByVal numbers_of_lines As Integer, Optional ByVal first_line_as_number As Integer = 0) As Double()
        Dim line() As String
        Dim line_colected As String
        Dim counter As Integer = 0
        Dim column_Retrieved() As Double
        Dim count_line As Integer
        ' When the file is missing, Exit Function returns Nothing instead of an array.
        If File.Exists(path_csvfile) = False Then
            MessageBox.Show("Error. File not found. Fail at command 'ImportCSV'!", "Import CSV File Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If
        line = File.ReadAllLines(path_csvfile)
        ReDim column_Retrieved(0 To numbers_of_lines - 1)

        ' Rows before first_line_as_number are skipped, but values still fill the array from index
        ' 0.
        For count_line = first_line_as_number To numbers_of_lines - 1

            line_colected = Polarity(line(count_line), Form4.SplitchartCSV(column_csvfile), Form4.Delimiter, Form4.formatP)
            counter = counter + 1
            ' An empty field ends the import at this row.
            If line_colected = "" Then
                numbers_of_lines = count_line
                Exit For
            End If
            Try
                column_Retrieved(counter - 1) = CDbl(line_colected)
            Catch oerror As OverflowException
                column_Retrieved(counter - 1) = 0
            Catch e As Exception
                Exit For
            End Try
            ' A value of 0 stops reading; otherwise the loop ends after numbers_of_lines values.
            If column_Retrieved(counter - 1) = 0 Then
                Exit For
            End If

        Next
        ' Keeps the values of rows first_line_as_number to count_line - 1, stored from index 0.
        ReDim Preserve column_Retrieved(0 To count_line - first_line_as_number - 1)

        Return column_Retrieved


    End Function
    'importa coluna do csv com cromoto´s extraidos do algoritmo.
    Public Function import_collumn_csv_with_chromotape(ByVal path_csvfile As String, ByVal column_csvfile As Integer, ByVal numbers_of_lines As Integer, ByVal chormotape As Integer) As Double()
        Dim line() As String
        Dim line_colected As String
        Dim counter As Integer = 0
        Dim column_Retrieved() As Double
        Dim count_line As Integer
        If File.Exists(path_csvfile) = False Then
            MessageBox.Show("Error. File not found. Fail at command 'ImportCSV'!", "Import CSV File Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If
        line = File.ReadAllLines(path_csvfile)
        ReDim column_Retrieved(0 To numbers_of_lines - 1)
        For count_line = 0 To numbers_of_lines - 1
            If Int(count_line / Form1.offSet) = count_line / Form1.offSet Then

                line_colected = Polarity(line(count_line), Form4.SplitchartCSV(column_csvfile) + count_line * chormotape, Form4.Delimiter, Form4.formatP)
                counter = counter + 1
                If line_colected = "" Then
                    numbers_of_lines = count_line
                    Exit For
                End If
                Try
                    column_Retrieved(counter - 1) = CDbl(line_colected)
                Catch oerror As OverflowException
                    column_Retrieved(counter - 1) = 0
                Catch e As Exception
                    Exit For
                End Try
                If column_Retrieved(counter - 1) = 0 Or counter >= numbers_of_lines Then
                    Exit For
                End If
            Else
                counter += 1
                column_Retrieved(counter - 1) = 0
            End If

        Next

        Return column_Retrieved


    End Function

    'Returns one field of a CSV line, "" when the line has no such field; its sign is inverted when formatP is set
    Public Function Polarity(ByVal line As String, ByVal field As Integer, ByVal delimiter As String, ByVal formatP As Boolean) As String
        Dim fields() As String = Split(line, delimiter)
        If field < 0 Or field > UBound(fields) Then Return ""
        Polarity = Trim(fields(field))
        If formatP And Polarity <> "" Then
            If Polarity.StartsWith("-") Then
                Polarity = Polarity.Substring(1)
            Else
                Polarity = "-" & Polarity
            End If
        End If
    End Function
End Module
