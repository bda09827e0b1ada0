' Provides shared System.Drawing helpers: picking a PictureBox size mode from an image's size,
' saving a copy of an image with a shadowed text watermark, and joining image files into one
' picture side by side or stacked. Each method loads images from file paths and draws on a new
' Bitmap through a Graphics object. The methods share no state and can be called in any order.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports BRIROVO.Utility

Namespace Utility
Public Class TImage

    ''' <summary>
    ''' Picks where AddWatermarkText anchors its text. Values start at 1, so 0 matches no Case and
    ''' the text is centred on x = 0 at the top.
    ''' </summary>
    Enum WatermarkPosition
        TopLeft = 1
        TopCenter = 2
        TopRight = 3
        BottomLeft = 4
        BottomCenter = 5
        BottomRight = 6
        Center = 7
    End Enum

    ''' <summary>
    ''' The file is loaded only to read its size, and the PictureBox loads it again from
    ''' ImageLocation. An image larger than the box in either dimension is zoomed, and any other
    ''' image is centred. A missing or unreadable file raises no error.
    ''' </summary>
    Public Shared Sub FitlyDisplayImage(ByRef pb As PictureBox, imageLocation As String)
        On Error Resume Next
        Dim imga As System.Drawing.Image
        imga = System.Drawing.Image.FromFile(imageLocation)
        pb.ImageLocation = imageLocation
        If imga.Width > pb.Width Or imga.Height > pb.Height Then
            pb.SizeMode = PictureBoxSizeMode.Zoom
        Else
            pb.SizeMode = PictureBoxSizeMode.CenterImage
        End If
        imga.Dispose()
    End Sub

    Shared Sub AddWatermarkText(oldFile As String, newFile As String, _
    format As ImageFormat, text As String, fontName As String, _
    fontSize As Integer, bold As Boolean, italic As Boolean, _
    underline As Boolean, pos As TImage.WatermarkPosition, _
    col As Color, alpha As Integer)

        Dim img As Image = Image.FromFile(oldFile)
        Dim bmp As New Bitmap(img.Width, img.Height)
        Dim gr As Graphics = Graphics.FromImage(bmp)
        gr.Clear(Color.White) ' fill in the desired background color here or pass it in to the function 
        gr.DrawImage(img, New Rectangle(0, 0, img.Width, img.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel)

        Dim fntStyle As FontStyle
        Dim fntFamily As FontFamily = New FontFamily(fontName)
        ' Regular is the base style when the family has it, and Italic otherwise. Italic is added
        ' on request only in the Regular case, since otherwise the base style is already italic.
        If fntFamily.IsStyleAvailable(FontStyle.Regular) Then
            fntStyle = FontStyle.Regular
        Else
            fntStyle = FontStyle.Italic
        End If

        If bold Then fntStyle = fntStyle Or FontStyle.Bold
        If underline Then fntStyle = fntStyle Or FontStyle.Underline
        If italic AndAlso fntFamily.IsStyleAvailable(FontStyle.Regular) Then
            fntStyle = fntStyle Or FontStyle.Italic
        End If

        Dim fnt As Font = New Font(fontName, fontSize, fntStyle)
        Dim fntSize As New SizeF()
        fntSize = gr.MeasureString(text, fnt)

        Dim centerX As Single, centerY As Single
        centerX = 0.0F : centerY = 0.0F
        ' With StringAlignment.Center, x is the text's horizontal middle. For an 800-pixel image
        ' and 200-pixel text, TopRight gives 800 - 100 = 700, so the text spans 600 to 800. Top
        ' positions sit 8 pixels down.
        Select Case pos

            Case WatermarkPosition.TopLeft
                centerX = fntSize.Width / 2
                centerY = 8
            Case WatermarkPosition.TopCenter
                centerX = img.Width / 2
                centerY = 8
            Case WatermarkPosition.TopRight
                centerX = img.Width - fntSize.Width / 2
                centerY = 8
            Case WatermarkPosition.BottomLeft
                centerX = fntSize.Width / 2
                centerY = img.Height - fntSize.Height
            Case WatermarkPosition.BottomCenter
                centerX = img.Width / 2
                centerY = img.Height - fntSize.Height
            Case WatermarkPosition.BottomRight
                centerX = img.Width - fntSize.Width / 2
                centerY = img.Height - fntSize.Height
            Case WatermarkPosition.Center
                centerX = img.Width / 2
                centerY = img.Height / 2 - fntSize.Height / 2
        End Select

        Try
            Dim stringFormat As StringFormat = New StringFormat
            stringFormat.Alignment = StringAlignment.Center

            ' A black copy drawn one pixel right and down, with the same alpha, forms a shadow
            ' under the coloured text drawn next.
            Dim drawBrush As SolidBrush = New SolidBrush(Color.FromArgb(alpha, 0, 0, 0))
            gr.DrawString(text, fnt, drawBrush, centerX + 1, centerY + 1, stringFormat)
            Dim textBrush As SolidBrush = New SolidBrush(Color.FromArgb(alpha, col))
            gr.DrawString(text, fnt, textBrush, centerX, centerY, stringFormat)
            drawBrush.Dispose()
            textBrush.Dispose()

            ' A failure while drawing or saving reaches the caller, after the cleanup below.
            bmp.Save(newFile, format)

        Catch ex As Exception
            Throw
        Finally
            img.Dispose()
            bmp.Dispose()
            gr.Dispose()
        End Try
    End Sub

    Public Shared Sub CombineImages(ByRef source As List(Of String), direction As String, output As String, format As ImageFormat, Optional bgColor As Color = Nothing, Optional margin As Integer = 0, Optional spacing As Integer = 0)
        On Error Resume Next
        Dim i As Integer
        ' Walking backwards keeps RemoveAt from shifting entries that haven't been checked yet.
        ' Missing files are removed from the caller's own list.
        For i = source.Count - 1 To 0 Step -1
            If Not FileIO.FileSystem.FileExists(source.Item(i)) Then source.RemoveAt(i)
        Next

        If source.Count < 2 OrElse Not General.InStrings(direction, {"V", "H"}) OrElse output.Length < 4 Then Exit Sub

        Dim img As Image, maxHeight As Integer, maxWidth As Integer
        ' For H, widths plus spacing are summed and the tallest height is kept. For V, it is the
        ' other way round.
        For Each str As String In source
            img = System.Drawing.Image.FromFile(str)
            If direction = "H" Then
                maxWidth += img.Width + spacing
                If img.Height > maxHeight Then maxHeight = img.Height
            Else
                maxHeight += img.Height + spacing
                If img.Width > maxWidth Then maxWidth = img.Width
            End If
            img.Dispose()
        Next

        ' Removes the spacing added after the last image and adds the margin on both sides. For H
        ' with 100x50 and 200x80, spacing 10 and margin 5, the width is 320 - 10 + 10 = 320 and
        ' the height is 80 + 10 = 90.
        If direction = "H" Then maxWidth -= spacing Else maxHeight -= spacing
        maxWidth += margin * 2 : maxHeight += margin * 2

        Dim bmp As New Bitmap(maxWidth, maxHeight)
        Dim g As Graphics = Graphics.FromImage(bmp)
        ' A default Color equals Nothing, so leaving out bgColor gives white.
        If bgColor = Nothing Then bgColor = Color.White
        g.Clear(bgColor)

        Dim imgPoint As New Point(margin, margin)

        For Each str As String In source
            img = System.Drawing.Image.FromFile(str)
            Dim bitmap As New Bitmap(img)
            g.DrawImage(bitmap, imgPoint)
            If direction = "H" Then imgPoint.X += bitmap.Width + spacing Else imgPoint.Y += bitmap.Height + spacing
            img.Dispose() : bitmap.Dispose()
        Next

        ' Errors before this point are passed over. From here on, a failing save reaches the
        ' caller.
        On Error GoTo 0
        bmp.Save(output, format)
        bmp.Dispose()
        g.Dispose()
    End Sub

End Class
End Namespace
