''' <summary>
''' Shows a communication log: other code pushes byte packets through write_to_txt, which formats
''' them, or raw text through write_chr_Txt, and both append to txt_comm. The button asks Form1's
''' default instance for software info.
''' </summary>
Public Class Form2

    Private Sub Form2_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Me.Close()
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window caption follows the application title from the assembly info.
        Me.Text = My.Application.Info.Title
        txt_comm.Clear()
    End Sub

    ''' <summary>
    ''' Byte 0 is never shown, byte 1 is written as a character, and the rest are written as
    ''' two-digit hex, comma-separated and framed by colons. For {&amp;H00, &amp;H41, &amp;H05,
    ''' &amp;H1F} the line is ":A,05,1F:"; a one-byte or empty array gives just ":".
    ''' </summary>
    Public WriteOnly Property write_to_txt() As Byte()
        Set(ByVal value() As Byte)
            Dim Count As Integer = 0
            ' Once the text would reach the box's MaxLength, the whole log is cleared rather than
            ' trimmed.
            If (txt_comm.TextLength + value.Length >= txt_comm.MaxLength) Then
                txt_comm.ResetText()
            End If
            txt_comm.AppendText(":")
            For Each item As Byte In value
                If Count > 0 Then
                    If (Count = 1) Then
                        txt_comm.AppendText(ChrW(item))
                    Else
                        ' Hex drops leading zeros, so 5 would print as "5"; padding keeps every
                        ' byte two digits wide.
                        If item < 16 Then
                            txt_comm.AppendText("0" & Hex(item))
                        Else
                          txt_comm.AppendText(Hex(item))
                        End If
                    
                    End If
                    ' The last byte closes the packet with a colon instead of a comma.
                    If Count < value.Length - 1 Then
                        txt_comm.AppendText(",")
                    Else
                        txt_comm.AppendText(":")
                    End If
                End If
                Count = Count + 1
            Next
            txt_comm.AppendText(vbCrLf)
            ' Forces an immediate repaint instead of waiting for the next paint message.
            txt_comm.Refresh()
        End Set
    End Property

    Public WriteOnly Property write_chr_Txt() As String
        Set(ByVal value As String)
            ' Appended as is, with no line break and no MaxLength check, unlike write_to_txt.
            txt_comm.AppendText(value)
        End Set
    End Property


    Private Sub btn_fwinfo_Click(sender As System.Object, e As System.EventArgs) Handles btn_fwinfo.Click
        Dim sent As Boolean = My.Forms.Form1.getSWInfo
    End Sub

End Class
