''' <summary>
''' Lets the user pick a file and rewrites a CRC32 checksum inside it, using the CRC32 class from
''' PesComplete. The open handler copies everything from offset 0x180 into a temporary file in the
''' working directory and zeroes the checksum slot in that copy. It then hashes the copy, stores the
''' result at 0x188 and writes the whole buffer back. Closing the form asks for confirmation first.
''' </summary>
Public Class checksum

   
    Private Sub ButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.Filter = "BIN-Files (*.*)|*.*"
        OpenFileDialog1.FileName = "*.*"
        OpenFileDialog1.Title = "File Open"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Dim bin() As Byte
            bin = My.Computer.FileSystem.ReadAllBytes(OpenFileDialog1.FileName)
            ' The checksum is stored at 0x188 to 0x18B, so a shorter file has no place for it.
            If bin.Length < &H18C Then
                MessageBox.Show("File is too short !...", "Error...", MessageBoxButtons.OK)
                Exit Sub
            End If
            Dim fc As New PesComplete.CRC32
            Dim cs As Integer = 0
            Dim filestr As System.IO.FileStream
            filestr = New System.IO.FileStream("checksum.tmp", IO.FileMode.Create)
            ' Only the content after the 0x180-byte header is hashed.
            filestr.Write(bin, &H180, (bin.Length - &H180))
            filestr.Close()

            Dim ba() As Byte = My.Computer.FileSystem.ReadAllBytes("checksum.tmp")
            ' Offsets 8 to 0xB of the copy are file offsets 0x188 to 0x18B, so the old checksum is
            ' zeroed and does not feed into the new one.
            Dim i As Integer = 8
            While i <= &HB
                ba(i) = &H0
                i += 1
            End While
            filestr = New System.IO.FileStream("checksum.tmp", IO.FileMode.Open)
            filestr.Write(ba, 0, ba.Length)
            filestr.Close()
            filestr = New IO.FileStream("checksum.tmp", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 8192)
            cs = fc.GetCrc32(filestr)
            filestr.Close()
            Dim hex As String = Nothing
            ' X8 pads to eight digits, and a negative Integer prints as its two's-complement bits,
            ' so the loop below always sees four byte pairs.
            hex = String.Format("{0:X8}", cs)
            Dim hexs As String = ""
            ' Reads the hex pairs from last to first and stores them from 0x188 (392) upward, so
            ' the value is written little-endian: 0x12345678 gives 78 56 34 12. y runs 6, 4, 2, 0
            ' and stops at -2.
            Dim y As Integer = Len(hex) - 2
            Dim x As Integer = 392
            While y >= -1
                hexs = ""
                For i = y To y + 1
                    hexs = hexs + hex(i)
                Next
                y -= 2
                bin(x) = Val("&H" + hexs)
                x += 1
            End While
            ' The buffer is as long as the file, so writing it from offset 0 replaces every byte.
            filestr = New System.IO.FileStream(OpenFileDialog1.FileName, IO.FileMode.OpenOrCreate)
            filestr.Write(bin, 0, bin.Length)
            filestr.Close()
            My.Computer.FileSystem.DeleteFile("checksum.tmp")
            MessageBox.Show("Checksum generated !...", "Done...", MessageBoxButtons.OK)
        End If
    End Sub
    Private Sub checksum_Formclosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If MessageBox.Show("Do you want to finish your work... ?", "finish ... ?", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
            e.Cancel = True
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MessageBox.Show("Checksum PES2011 by SampleDev" + vbNewLine + "Credits: HelperDev for checksum.dll", "Checksum PES2011", MessageBoxButtons.OK)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        ' Application.Exit raises FormClosing, so the confirmation prompt still appears and can
        ' cancel the exit.
        Application.Exit()
    End Sub
    
End Class
