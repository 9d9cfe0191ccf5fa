''' <summary>
''' Receipt printing. The helpers build the receipt as plain text lines of at most PaperWidth
''' characters; POSPrint sends that text to the receipt printer in a monospace font, one printed
''' line per text line (a longer line is wrapped at PaperWidth).
''' The printer is named on the first line of the telnotec.printer file beside the program
''' (file_PrinterSettings). Without that file, or with an empty first line, the system's default
''' printer is used.
''' </summary>
Module POSPrinterSetup

    ''' <summary>Characters on one receipt line.</summary>
    Public Const PaperWidth As Integer = 42

    Private printLines As List(Of String)
    Private printIndex As Integer

    ''' <summary>The company name and the print date/time, centred.</summary>
    Public Function PageHeader() As String
        Return PrintCenterText(GlobalCompanyName) & Environment.NewLine & PrintCenterText(Now.ToString("MM/dd/yyyy hh:mm tt"))
    End Function

    Public Function PrintCenterText(text As String) As String
        If text.Length >= PaperWidth Then Return text
        Return New String(" "c, (PaperWidth - text.Length) \ 2) & text
    End Function

    ''' <summary>A dashed line across the receipt.</summary>
    Public Function PrintSpaceLine() As String
        Return New String("-"c, PaperWidth)
    End Function

    Public Function PrintLeftText(text As String) As String
        Return text
    End Function

    ''' <summary>left at the left edge and right at the right edge of one line.</summary>
    Public Function PrintLeftRigthText(left As String, right As String) As String
        Return left & New String(" "c, Math.Max(1, PaperWidth - left.Length - right.Length)) & right
    End Function

    ''' <summary>Blank lines that feed the end of the receipt past the tear bar.</summary>
    Public Function LastPagepaper() As String
        Return String.Concat(Enumerable.Repeat(" " & Environment.NewLine, 5))
    End Function

    ''' <summary>
    ''' Prints content on the receipt printer as a job named jobName. A printer error is shown as
    ''' a message.
    ''' </summary>
    Public Sub POSPrint(content As String, jobName As String)
        Try
            printLines = New List(Of String)
            For Each line As String In content.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ControlChars.Lf)
                Do While line.Length > PaperWidth
                    printLines.Add(line.Substring(0, PaperWidth))
                    line = line.Substring(PaperWidth)
                Loop
                printLines.Add(line)
            Next
            printIndex = 0
            Using doc As New Printing.PrintDocument()
                If IO.File.Exists(file_PrinterSettings) Then
                    Dim printer As String = IO.File.ReadAllLines(file_PrinterSettings).FirstOrDefault()
                    If printer IsNot Nothing AndAlso printer.Trim() <> "" Then
                        ' Mono answers an unknown name with a bare NullReferenceException.
                        If Not Printing.PrinterSettings.InstalledPrinters.Cast(Of String).Contains(printer.Trim()) Then Throw New Exception("Printer " & printer.Trim() & " was not found.")
                        doc.PrinterSettings.PrinterName = printer.Trim()
                    End If
                End If
                doc.DocumentName = jobName
                doc.PrintController = New Printing.StandardPrintController()
                doc.DefaultPageSettings.Margins = New Printing.Margins(10, 10, 10, 10)
                AddHandler doc.PrintPage, AddressOf PrintReceiptPage
                doc.Print()
            End Using
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub PrintReceiptPage(sender As Object, e As Printing.PrintPageEventArgs)
        Using f As New Font(FontFamily.GenericMonospace, 8)
            Dim y As Single = e.MarginBounds.Top
            Dim h As Single = f.GetHeight(e.Graphics)
            Do While printIndex < printLines.Count AndAlso y + h <= e.MarginBounds.Bottom
                e.Graphics.DrawString(printLines(printIndex), f, Brushes.Black, e.MarginBounds.Left, y)
                y += h
                printIndex += 1
            Loop
        End Using
        e.HasMorePages = printIndex < printLines.Count
    End Sub

End Module
