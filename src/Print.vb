' Builds and prints the device configuration report. DocPrint and DocPreview each put a new
' PrintDocument into the WithEvents field, which connects the three handlers. BeginPrint creates
' the fonts. PrintPage draws one page scaled to millimetres, with a header, an optional notes
' block and a page number, then passes the body to D5293Info or D5072Info. EndPrint disposes the
' fonts. The page being drawn comes from CfgReport, and the layout and page count come from
' ModuleInfo.instcode.
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Module Print
    ''' <summary>
    ''' Only slots 0 to 4 are filled, by DocBeginPrint, and they are usable only between BeginPrint
    ''' and EndPrint.
    ''' </summary>
    Private PrintFonts(10) As Font
    ''' <summary>
    ''' WithEvents connects DocBeginPrint, DocPagePrint and DocEndPrint to whichever PrintDocument
    ''' is currently stored here.
    ''' </summary>
    Private WithEvents Document As PrintDocument
    Private Page As New Collection
    Private Sub DocBeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) _
Handles Document.BeginPrint
        Dim doc As PrintDocument = CType(sender, PrintDocument)
        ' Sizes are written as inches times 25.4, which gives millimetres; 0.08 in is 2.032 mm.
        PrintFonts(0) = New Font("Arial", 0.08 * 25.4, FontStyle.Bold, GraphicsUnit.Millimeter)
        PrintFonts(1) = New Font("Arial", 0.05 * 25.4, FontStyle.Bold, GraphicsUnit.Millimeter)
        PrintFonts(2) = New Font("Arial", 0.04 * 25.4, FontStyle.Regular, GraphicsUnit.Millimeter)
        PrintFonts(3) = New Font("Arial", 0.035 * 25.4, FontStyle.Regular, GraphicsUnit.Millimeter)
        PrintFonts(4) = New Font("Arial", 0.025 * 25.4, FontStyle.Regular, GraphicsUnit.Millimeter)
    End Sub

    Private Sub DocPagePrint(ByVal sender As Object, ByVal e As PrintPageEventArgs) _
Handles Document.PrintPage
        Dim sf As New StringFormat
        Dim ModelCode As String = ""
        Dim PageCount As Integer = 0

        ' Any other instcode leaves ModelCode empty and PageCount 0.
        Select Case ModuleInfo.instcode.value

            Case 1
                ModelCode = "Model: D5293S"
                PageCount = 1
            Case 2
                ModelCode = "Model: D5294S"
                PageCount = 1
            Case 3
                ModelCode = "Model: D5072S"
                PageCount = 2
            Case 4
                ModelCode = "Model: D5072D"
                PageCount = 2
            Case 5
                ModelCode = "Model: D5273S"
                PageCount = 2
        End Select

        ' The date text is the year, the GetMonthName abbreviation and a two-digit day.
        Dim d As String = Now.Year.ToString + " " & GetMonthName(Now.Month) & " " & Format(Now.Day, "00")

        ' Print graphics default to hundredths of an inch. Scaling by 100/25.4 makes one unit
        ' equal one millimetre, so every coordinate below is in mm; the frame, for example, spans
        ' 10 to 190 across and 10 to 275 down.
        e.Graphics.ScaleTransform(100 / 25.4, 100 / 25.4) 'Scale to set mm

        Dim p As Pen = New Pen(Color.Black, 0.1) 'create pen to draw with
        sf.Alignment = StringAlignment.Center

        e.Graphics.DrawImage(My.Resources.Logo_GM, 15, 15, 68, 16) ' draw logo into the document 
        e.Graphics.DrawRectangle(p, 10, 10, 180, 265) 'Regeistry 

        e.Graphics.DrawLine(p, 10, 35, 190, 35) 'Riga dx
        e.Graphics.DrawLine(p, 10, 47, 190, 47) 'Riga dx

        e.Graphics.DrawString("Configuration Report", PrintFonts(0), Brushes.Black, 90, 20)

        e.Graphics.DrawString(ModelCode, PrintFonts(1), Brushes.Black, 20, 38)
        e.Graphics.DrawString("Serial: ................", PrintFonts(1), Brushes.Black, 80, 38)
        e.Graphics.DrawString("Date: " + d, PrintFonts(3), Brushes.Black, 150, 40)

        'Print Notes/Configured for only single page
        If CfgReport = PageCount - 1 Then
            ' The notes and signature block is drawn only on the last page. That is CfgReport 0
            ' for the one-page D5293S/D5294S layout and CfgReport 1 for the two-page layout of the
            ' other models.
            e.Graphics.DrawLine(p, 10, 220, 190, 220) ' Line Notes
            e.Graphics.DrawLine(p, 10, 245, 190, 245) 'RigaVertAlto
            e.Graphics.DrawLine(p, 10, 255, 190, 255) 'RigaVertBasso

            e.Graphics.DrawLine(p, 100, 245, 100, 275)

            e.Graphics.DrawString("Notes:", PrintFonts(3), Brushes.Black, 13, 221)
            e.Graphics.DrawString("Configured by:", PrintFonts(3), Brushes.Black, 13, 248)
            e.Graphics.DrawString("Configured for", PrintFonts(3), Brushes.Black, 103, 248)

            e.Graphics.DrawString("Sample Instruments srl" + vbCrLf + _
                "via Esempio 1 - 00000 Sampletown ITALY" + vbCrLf + _
            "phone +00 000 0000000 - fax +00 000 0000001 - web: www.instruments.example", _
              PrintFonts(4), Brushes.Black, New RectangleF(102.5, 265, 90, 35), sf)

        End If

        ' Example: CfgReport 0 with PageCount 2 prints "Page 1 of 2".
        e.Graphics.DrawString("Page " + (CfgReport + 1).ToString + " of " + PageCount.ToString, _
        PrintFonts(3), Brushes.Black, 90, 278)

        ' Instcodes 1 and 2 fit on one page. Every other instcode, including those that left the
        ' model text empty, takes the two-page path, with inputs on page 0 and alarms on page 1.
        Select Case ModuleInfo.instcode.value

            Case 1, 2 'D5293S D5294S
                e.Graphics.DrawLine(p, 10, 60, 190, 60)
                D5293Info.Print(e.Graphics, PrintFonts(3), 60)

                e.HasMorePages = False

            Case Else 'D5072S D5072D
                If CfgReport = 0 Then
                    D5072Info.PrintInputsConfig(e.Graphics, PrintFonts(3), 47)
                    ' Setting this to True makes the print system raise PrintPage again, this time
                    ' for the alarms page.
                    e.HasMorePages = True
                ElseIf CfgReport = 1 Then
                    D5072Info.PrintAlarmsConfig(e.Graphics, PrintFonts(3), 47)
                    e.HasMorePages = False
                End If


        End Select

        sf.Dispose()
        p.Dispose()
    End Sub

    Private Sub DocEndPrint(ByVal sender As Object, ByVal e As PrintEventArgs) _
    Handles Document.EndPrint
        Page.Clear()
        ' Fonts are created again in every BeginPrint, so disposing them here lets the next print
        ' or preview run make new ones.
        PrintFonts(0).Dispose()
        PrintFonts(1).Dispose()
        PrintFonts(2).Dispose()
        PrintFonts(3).Dispose()
        PrintFonts(4).Dispose()
    End Sub

    Public Sub DocPrint()
        Dim dlg As New PrintDialog
        dlg.AllowSomePages = True
        dlg.AllowCurrentPage = False
        dlg.AllowPrintToFile = False
        dlg.AllowSelection = False
        dlg.ShowNetwork = True 'Inserisce anche rete
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Document = New PrintDocument
            Document.PrinterSettings = dlg.PrinterSettings
            ' An unset ToPage of 0 is replaced with Integer.MaxValue, so the chosen range has no
            ' upper limit.
            If Document.PrinterSettings.ToPage = 0 Then
                Document.PrinterSettings.ToPage = Integer.MaxValue
            End If
            ' Print raises BeginPrint, PrintPage for each page and EndPrint before it returns, and
            ' only then is the document disposed.
            Document.Print()
            Document.Dispose()
        End If
        dlg.Dispose()
    End Sub

    Public Sub DocPreview(ByVal parent As Form)
        Dim dlg As New PrintPreviewDialog
        ' Assigning a new document connects the handlers. The preview dialog draws its pages
        ' through the same events, and the document is disposed only after the dialog closes.
        Document = New PrintDocument
        dlg.Document = Document
        ' The dialog is made 20 pixels smaller than the parent in each direction and lined up with
        ' its left edge.
        dlg.Width = parent.Width - 20
        dlg.Height = parent.Height - 20
        dlg.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        dlg.Left = parent.Left
        dlg.ShowDialog()
        dlg.Dispose()
        Document.Dispose()
    End Sub

End Module
