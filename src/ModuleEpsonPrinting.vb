''' <summary>
''' Sends a string straight to a Windows printer as raw bytes through the spooler, with no driver
''' rendering. RawPrinter declares the winspool functions and the DOCINFO structure they take.
''' PrintRaw converts the text to an unmanaged ANSI buffer, opens the printer, starts a document and
''' a page, writes the buffer and then ends and closes each in reverse order. It returns True only
''' when the write call succeeds, and the buffer is freed whether or not printing worked.
''' </summary>
Module ModuleEpsonPrinting

    Public Class RawPrinter
        ''' <summary>
        ''' hPrinter receives the handle that every later call in PrintRaw uses, and PrintRaw passes
        ''' 0 for printerDefaults.
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("winspool.drv", CharSet:=System.Runtime.InteropServices.CharSet.Unicode, EntryPoint:="OpenPrinterW", _
             ExactSpelling:=True, CallingConvention:=System.Runtime.InteropServices.CallingConvention.StdCall, SetLastError:=True)> _
        Public Shared Function OpenPrinter(ByVal printerName As String, ByRef hPrinter As IntPtr, ByVal printerDefaults As Integer) As Boolean
        End Function

        <System.Runtime.InteropServices.DllImport("winspool.drv", EntryPoint:="ClosePrinter", ExactSpelling:=True, _
    CharSet:=System.Runtime.InteropServices.CharSet.Unicode, SetLastError:=True, _
    CallingConvention:=System.Runtime.InteropServices.CallingConvention.StdCall)> _
        Public Shared Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        ''' <summary>
        ''' Level 1 tells the spooler that documentInfo has the DOC_INFO_1 layout that DOCINFO
        ''' mirrors.
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("winspool.drv", CharSet:=System.Runtime.InteropServices.CharSet.Unicode, EntryPoint:="StartDocPrinterW", _
        ExactSpelling:=True, CallingConvention:=System.Runtime.InteropServices.CallingConvention.StdCall, SetLastError:=True)> _
        Public Shared Function StartDocPrinter(ByVal hPrinter As IntPtr, ByVal level As Integer, ByRef documentInfo As DOCINFO) As Boolean
        End Function

        <System.Runtime.InteropServices.DllImport("winspool.drv", CharSet:=System.Runtime.InteropServices.CharSet.Unicode, EntryPoint:="EndDocPrinter", _
        ExactSpelling:=True, CallingConvention:=System.Runtime.InteropServices.CallingConvention.StdCall, SetLastError:=True)> _
        Public Shared Function EndDocPrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <System.Runtime.InteropServices.DllImport("winspool.drv", CharSet:=System.Runtime.InteropServices.CharSet.Unicode, EntryPoint:="StartPagePrinter", _
        ExactSpelling:=True, CallingConvention:=System.Runtime.InteropServices.CallingConvention.StdCall, SetLastError:=True)> _
        Public Shared Function StartPagePrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <System.Runtime.InteropServices.DllImport("winspool.drv", CharSet:=System.Runtime.InteropServices.CharSet.Unicode, EntryPoint:="EndPagePrinter", _
        ExactSpelling:=True, CallingConvention:=System.Runtime.InteropServices.CallingConvention.StdCall, SetLastError:=True)> _
        Public Shared Function EndPagePrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        ''' <summary>
        ''' buffer points to unmanaged bytes, bufferLength is a count of bytes rather than
        ''' characters, and bytesWritten returns how many bytes the spooler took.
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("winspool.drv", CharSet:=System.Runtime.InteropServices.CharSet.Unicode, EntryPoint:="WritePrinter", _
        ExactSpelling:=True, CallingConvention:=System.Runtime.InteropServices.CallingConvention.StdCall, SetLastError:=True)> _
        Public Shared Function WritePrinter(ByVal hPrinter As IntPtr, ByVal buffer As IntPtr, ByVal bufferLength As Integer, ByRef bytesWritten As Integer) As Boolean
        End Function

        ''' <summary>
        ''' Field order and wide-string marshaling must match the native structure: name, output
        ''' file, data type. A pOutputFile left as Nothing is passed as a null pointer, so no output
        ''' file is named.
        ''' </summary>
        <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, CharSet:=System.Runtime.InteropServices.CharSet.Unicode)> _
       Public Structure DOCINFO
            <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Public pDocName As String
            <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Public pOutputFile As String
            <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Public pDataType As String
        End Structure

        Public Shared Function PrintRaw(ByVal printerName As String, ByVal origString As String) As Boolean
            Dim bytesWritten As Int32
            Dim hPrinter As IntPtr
            Dim bolRet As Boolean
            Dim intBuffer As IntPtr
            Dim intLength As Integer
            Dim udtDocInfo As RawPrinter.DOCINFO

            ' The byte count and the buffer both use the system ANSI code page, so the length
            ' matches the buffer. The buffer's terminating null is not counted and so is not sent.
            ' Example: a 12 character string of single-byte characters gives intLength 12.
            With udtDocInfo
                'Text to be printed
                intLength = System.Text.Encoding.Default.GetByteCount(origString)
                ' Converts to the system ANSI code page; characters it cannot hold are
                ' substituted. The length above counts the bytes of that code page.
                intBuffer = System.Runtime.InteropServices.Marshal.StringToCoTaskMemAnsi(origString)

                .pDocName = "Print Document"
                ' With the RAW data type the spooler passes the bytes to the printer unchanged, so
                ' any control codes in origString reach the device as written.
                .pDataType = "RAW"

                Try
                    ' Each Start call that succeeded is matched by its End call in reverse order
                    ' before the printer is closed; a call that fails leaves the result False.
                    If OpenPrinter(printerName, hPrinter, 0) Then
                        'Start the print job
                        If StartDocPrinter(hPrinter, 1, udtDocInfo) Then
                            'Start the page
                            If StartPagePrinter(hPrinter) Then
                                ' Only this call's result becomes the return value; if any earlier
                                ' step fails, bolRet keeps its default of False.
                                bolRet = WritePrinter(hPrinter, intBuffer, intLength, bytesWritten)
                                EndPagePrinter(hPrinter)
                            End If
                            'End the print job
                            EndDocPrinter(hPrinter)
                        End If
                        'Close the printer
                        ClosePrinter(hPrinter)
                    End If
                Catch ex As Exception
                    'MsgBox informing of error
                    MsgBox("Error occurred: " & ex.ToString)
                Finally
                    ' Runs after success, failure or an exception, releasing the buffer that was
                    ' allocated before the Try.
                    System.Runtime.InteropServices.Marshal.FreeCoTaskMem(intBuffer)
                End Try

            End With
            Return bolRet

        End Function
    End Class
End Module
