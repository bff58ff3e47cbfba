Imports System.IO

''' <summary>
''' Sends raw label text (printer commands) straight to a printer, bypassing the driver. The
''' printer is named as a device path: a printer port, a shared printer such as \\PC\Zebra, or a
''' plain file that stands in for the printer.
''' </summary>
Public Class RawPrinterHelper

    Public Shared Function SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String) As Boolean
        Try
            Using fs As New FileStream(szPrinterName, FileMode.OpenOrCreate, FileAccess.Write)
                If fs.CanSeek Then fs.Seek(0, SeekOrigin.End)
                Dim bytes() As Byte = Text.Encoding.Default.GetBytes(szString)
                fs.Write(bytes, 0, bytes.Length)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
