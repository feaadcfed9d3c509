' Stands in for DevExpress XtraPrinting output: prints laid-out pages through PrintDocument, previews them in a window and exports them to PDF and PNG.
Namespace DevExpress.XtraPrinting

    Partial Public Class PrintingSystem

        ''' <summary>
        ''' Prints the pages on PrinterName (the default printer when empty). StartPrint hands the
        ''' PrintDocument to the caller (copies, EndPrint) before printing begins.
        ''' </summary>
        Friend Sub Print()
            Using document As New Printing.PrintDocument()
                If Not String.IsNullOrEmpty(PrinterName) Then document.PrinterSettings.PrinterName = PrinterName
                Dim first = Pages(0)
                document.DefaultPageSettings.Landscape = Landscape
                document.DefaultPageSettings.PaperSize = New Printing.PaperSize("Custom", CInt(If(Landscape, first.Height, first.Width)), CInt(If(Landscape, first.Width, first.Height)))
                document.DefaultPageSettings.Margins = New Printing.Margins(0, 0, 0, 0)
                RaiseEvent StartPrint(Me, New PrintDocumentEventArgs(document))

                Dim index = 0
                AddHandler document.PrintPage,
                    Sub(sender As Object, e As Printing.PrintPageEventArgs)
                        ' A printer's surface is in hundredths of an inch (GraphicsUnit.Display); it starts at the printable area; the pages start at the paper's edge.
                        ' The page goes as an image drawn at 300 dpi: Mono's printer surface leaves out text drawn into a rectangle.
                        e.Graphics.TranslateTransform(-e.PageSettings.HardMarginX, -e.PageSettings.HardMarginY)
                        Using image = Render(Pages(index), 300)
                            e.Graphics.DrawImage(image, New RectangleF(0, 0, Pages(index).Width, Pages(index).Height))
                        End Using
                        index += 1
                        e.HasMorePages = index < Pages.Count
                    End Sub
                document.Print()
            End Using
        End Sub

        ''' <summary>A window showing the pages one below the other, with a button that prints them.</summary>
        Friend Sub ShowPreviewDialog()
            Using window As New Form With {.Text = "Preview", .Width = 900, .Height = 1000, .StartPosition = FormStartPosition.CenterScreen}
                Dim sheets As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.Gray}
                For Each page In Pages
                    sheets.Controls.Add(New PictureBox With {.Image = Render(page, 96), .SizeMode = PictureBoxSizeMode.AutoSize, .Margin = New Padding(10)})
                Next
                Dim tools As New ToolStrip()
                tools.Items.Add("Print", Nothing, Sub() Print())
                window.Controls.Add(sheets)
                window.Controls.Add(tools)
                window.ShowDialog()
                For Each sheet As PictureBox In sheets.Controls
                    sheet.Image.Dispose()
                Next
            End Using
        End Sub

        ''' <summary>A PDF file with one page per laid-out page, each holding the page drawn as a JPEG image at 150 dpi.</summary>
        Friend Sub ExportToPdf(path As String)
            Dim invariant = Globalization.CultureInfo.InvariantCulture
            Using file As IO.FileStream = IO.File.Create(path)
                Dim offsets As New List(Of Long)
                Dim write = Sub(value As String)
                                Dim bytes = Text.Encoding.ASCII.GetBytes(value)
                                file.Write(bytes, 0, bytes.Length)
                            End Sub
                Dim startObject = Sub()
                                      offsets.Add(file.Position)
                                      write(String.Format("{0} 0 obj" & vbLf, offsets.Count))
                                  End Sub

                write("%PDF-1.4" & vbLf)
                startObject()
                write("<< /Type /Catalog /Pages 2 0 R >>" & vbLf & "endobj" & vbLf)
                startObject()
                Dim kids = String.Join(" ", Enumerable.Range(0, Pages.Count).Select(Function(i) String.Format("{0} 0 R", 3 + 3 * i)))
                write(String.Format("<< /Type /Pages /Kids [{0}] /Count {1} >>" & vbLf & "endobj" & vbLf, kids, Pages.Count))

                For i = 0 To Pages.Count - 1
                    ' Points are 1/72 inch; the pages are in 1/100 inch.
                    Dim width = (Pages(i).Width * 0.72F).ToString("0.##", invariant)
                    Dim height = (Pages(i).Height * 0.72F).ToString("0.##", invariant)
                    Dim jpeg As Byte()
                    Dim pixels As Size
                    Using image = Render(Pages(i), 150), buffer As New IO.MemoryStream()
                        image.Save(buffer, Imaging.ImageFormat.Jpeg)
                        jpeg = buffer.ToArray()
                        pixels = image.Size
                    End Using
                    Dim content = String.Format("q {0} 0 0 {1} 0 0 cm /Im0 Do Q", width, height)

                    startObject()
                    write(String.Format("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0} {1}] /Resources << /XObject << /Im0 {2} 0 R >> >> /Contents {3} 0 R >>" & vbLf & "endobj" & vbLf, width, height, 5 + 3 * i, 4 + 3 * i))
                    startObject()
                    write(String.Format("<< /Length {0} >>" & vbLf & "stream" & vbLf & "{1}" & vbLf & "endstream" & vbLf & "endobj" & vbLf, content.Length, content))
                    startObject()
                    write(String.Format("<< /Type /XObject /Subtype /Image /Width {0} /Height {1} /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length {2} >>" & vbLf & "stream" & vbLf, pixels.Width, pixels.Height, jpeg.Length))
                    file.Write(jpeg, 0, jpeg.Length)
                    write(vbLf & "endstream" & vbLf & "endobj" & vbLf)
                Next

                Dim table = file.Position
                write(String.Format("xref" & vbLf & "0 {0}" & vbLf & "0000000000 65535 f " & vbLf, offsets.Count + 1))
                For Each offset In offsets
                    write(offset.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                write(String.Format("trailer" & vbLf & "<< /Size {0} /Root 1 0 R >>" & vbLf & "startxref" & vbLf & "{1}" & vbLf & "%%EOF" & vbLf, offsets.Count + 1, table))
            End Using
        End Sub

        ''' <summary>A PNG file with the pages one below the other at 100 dpi.</summary>
        Friend Sub ExportToImage(path As String)
            Dim images = Pages.Select(Function(p) Render(p, 100)).ToList()
            Using sheet As New Bitmap(images.Max(Function(i) i.Width), images.Sum(Function(i) i.Height)), g = Graphics.FromImage(sheet)
                g.Clear(Color.White)
                Dim y = 0
                For Each image In images
                    g.DrawImage(image, New Rectangle(0, y, image.Width, image.Height))
                    y += image.Height
                    image.Dispose()
                Next
                sheet.Save(path, Imaging.ImageFormat.Png)
            End Using
        End Sub

        ''' <summary>
        ''' A page drawn on a white bitmap at the given resolution. The bitmap draws at 100 dpi, so that
        ''' a pixel is a hundredth of an inch, scaled up to the resolution (libgdiplus ignores PageScale
        ''' for shapes).
        ''' </summary>
        Friend Shared Function Render(page As Page, dpi As Single) As Bitmap
            Dim image As New Bitmap(CInt(page.Width * dpi / 100), CInt(page.Height * dpi / 100))
            image.SetResolution(100, 100)
            Using g = Graphics.FromImage(image)
                g.Clear(Color.White)
                g.PageUnit = GraphicsUnit.Pixel
                g.ScaleTransform(dpi / 100, dpi / 100)
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                page.Draw(g)
            End Using
            image.SetResolution(dpi, dpi)
            Return image
        End Function

    End Class

End Namespace
