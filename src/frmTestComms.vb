''' <summary>
''' Sends one test frame to thisMachine through mfrmScada's port and shows the reply, or that
''' none came. Opened from frm2LCDSetup, while polling is paused.
''' </summary>
Public Class frmTestComms

    Public mfrmScada As frmScada
    Public thisMachine As Machine

    ''' <summary>
    ''' The frame is a poll with the command ":" (counters settled) and an all-zero payload: no
    ''' counter is set and byte 22 is 0, so the panel keeps its product and shift.
    ''' </summary>
    Private Sub ButSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSend.Click
        Dim sData(25) As Char
        Try
            sData(0) = "<"
            sData(1) = "^"
            sData(2) = ">"
            sData(3) = Chr(thisMachine.SlaveNumber)
            sData(4) = "0"
            For ctr = 5 To 22
                sData(ctr) = Chr(0)
            Next
            sData(23) = "("
            sData(24) = ":"
            sData(25) = ")"
            ' Calculate CRC and place in 4th byte to send
            sData(4) = Chr(thisMachine.CRC_Send(sData, 25))
            mfrmScada.thisCommPort.DiscardInBuffer()
            mfrmScada.thisCommPort.Write(New String(sData))
            Dim sReply As String = mfrmScada.ReadRFBytes()
            txtReply.Text = "Sent to slave " & thisMachine.SlaveNumber & ": " & ShowBytes(New String(sData)) & vbCrLf & vbCrLf & _
                If(sReply = "", "No reply", "Reply: " & ShowBytes(sReply))
        Catch ex As Exception
            txtReply.Text = ex.Message
        End Try
    End Sub

    ' The length, the text with unprintable characters as ".", and the code of every character.
    Private Function ShowBytes(ByVal s As String) As String
        Dim sText As String = ""
        Dim sCodes As String = ""
        For Each c As Char In s
            sText &= If(Asc(c) < 32 OrElse Asc(c) > 126, ".", c)
            sCodes &= Asc(c) & " "
        Next
        Return s.Length & " bytes" & vbCrLf & sText & vbCrLf & sCodes.TrimEnd()
    End Function

End Class
