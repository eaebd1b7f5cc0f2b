' Zeroes two four-byte fields of an AMV file header in place. UpdateHeader opens a shared stream,
' hands it to Update twice and then closes it.
Imports System.IO

Public Class Update_AMV_Header
    Private Shared myStream As FileStream
    Public Shared Sub UpdateHeader(ByVal filename As String)
        Try
            myStream = New FileStream(filename, FileMode.Open, FileAccess.ReadWrite)

            ' BitConverter on an Integer zero gives four zero bytes, so bytes 4–7 and 16–19 are
            ' cleared.
            Dim bytes() As Byte = BitConverter.GetBytes(0)
            Update(4, bytes.Length, bytes) ' posititon of PictRowsY bytes
            Update(16, bytes.Length, bytes) ' position of FramesCnt bytes

            myStream.Close()
        Catch ex As Exception
            log(ex.ToString, True)
        End Try

    End Sub

    Private Shared Sub Update(ByVal pos As Integer, ByVal length As Integer, ByVal bytes() As Byte)
        Try

            myStream.Seek(pos, SeekOrigin.Begin)
            myStream.Write(bytes, 0, bytes.Length)

            ' Pads with zeros up to length; for pos 8, length 6 and four bytes it writes the bytes
            ' and then two zeros. Here length equals bytes.Length, so nothing is padded.
            If bytes.Length < length Then
                While (length > bytes.Length)
                    myStream.WriteByte(0)
                    length = length - 1
                End While
            End If

            myStream.Flush()

        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub
End Class
