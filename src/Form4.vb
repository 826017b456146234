''' <summary>
''' Reads CSV columns into the graphics window, one column for each of its series.
''' </summary>
Public Class Form4

    ''' <summary>
    ''' Form3's series, in the order of the column boxes.
    ''' </summary>
    Private series_names() As String = {"Speed", "Proccess", "SetPoint", "control"}

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title & " - Import CSV"
    End Sub

    Public ReadOnly Property Delimiter() As String
        Get
            Return txt_delimiter.Text
        End Get
    End Property

    ''' <summary>
    ''' The 0-based CSV field of chart series i (Speed, Proccess, SetPoint, control).
    ''' </summary>
    Public ReadOnly Property SplitchartCSV(ByVal i As Integer) As Integer
        Get
            Dim columns() As NumericUpDown = {nud_speed, nud_process, nud_setpoint, nud_control}
            Return CInt(columns(i).Value)
        End Get
    End Property

    ''' <summary>
    ''' True when the polarity is inverted.
    ''' </summary>
    Public ReadOnly Property formatP() As Boolean
        Get
            Return rb_inverted.Checked
        End Get
    End Property

    Private Sub btn_Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Read.Click
        Dim lines As Integer
        Dim values() As Double

        With OpenFileDialog1
            .Title = "Open CSV file"
            .Filter = "(*.csv)|*.csv|(*.*)|*.*"
            .FileName = ""
            If .ShowDialog(Me) <> DialogResult.OK Or .FileName = "" Then Exit Sub

            lines = finds_line_available_for_importcsv(.FileName)
            If Not Form3.Visible Then Form3.Show()
            For Each abc In Form3.Chart1.Series
                abc.Points.Clear()
            Next
            ' X is the value's index, as in Form3's Open Log.
            For i As Integer = 0 To series_names.Length - 1
                values = importcsv(.FileName, i, lines)
                For x As Integer = 0 To UBound(values)
                    Form3.Chart1.Series(series_names(i)).Points.AddXY(x, values(x))
                Next
            Next
        End With
    End Sub
End Class
