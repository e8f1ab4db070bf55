' Swaps two colour channels of every pixel in image files dropped onto the form, and saves each
' result next to its source file. DragEnter accepts only file drops, which lets DragDrop fire.
' FileDrop then reads each file and rebuilds it pixel by pixel according to the checked radio
' button. It names the output with a matching suffix and saves it in the format that
' Ext2ImageFormat picks from the extension. Each file has its own Try, so a failure is reported
' and the remaining files are still processed.
Imports System.Drawing.Imaging
Imports System.IO

Public Class Form1

    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        Me.Close()
    End Sub

    Private Sub Button_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_About.Click
        MsgBox(Me.Text + vbCrLf + "version 1.0" + vbCrLf + "Copyright(C) 2011 meldafen", MsgBoxStyle.Information, "バージョン情報")
    End Sub

    Private Sub FileDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        '画像のドロップ
        LabelStatus.Text = "処理中..."
        Dim sFile As String
        ' GetData returns the dropped paths as a string array; DragEnter has already refused drops
        ' that carry no FileDrop data.
        Dim sFiles() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        Dim imgSrc As Bitmap = Nothing
        Dim imgDist As Bitmap = Nothing
        Dim col As Color
        Dim nX As Integer
        Dim nY As Integer
        Dim strFolder As String
        Dim strFileName As String
        Dim strExt As String
        Dim strNewFileName As String
        For Each sFile In sFiles
            Try
                strFolder = Path.GetDirectoryName(sFile)               '抽出元フォルダパス取得
                strFileName = Path.GetFileNameWithoutExtension(sFile)  '拡張子なしファイル名取得
                strExt = Path.GetExtension(sFile)                      '拡張子取得
                imgSrc = New Bitmap(sFile)
                ' The result goes into a new bitmap of the same size, so the source image is only
                ' read.
                imgDist = New Bitmap(imgSrc.Width, imgSrc.Height)
                For nY = 0 To imgSrc.Height - 1
                    For nX = 0 To imgSrc.Width - 1
                        ' Example with the red/blue option: a pixel of R=200, G=50, B=10 is
                        ' written as R=10, G=50, B=200, and alpha is always copied unchanged.
                        col = imgSrc.GetPixel(nX, nY)
                        If RadioButton_RB.Checked Then
                            imgDist.SetPixel(nX, nY, Color.FromArgb(col.A, col.B, col.G, col.R))
                        ElseIf RadioButton_RG.Checked Then
                            imgDist.SetPixel(nX, nY, Color.FromArgb(col.A, col.G, col.R, col.B))
                        Else
                            ' Neither of the other two options is checked, so green and blue are
                            ' exchanged.
                            imgDist.SetPixel(nX, nY, Color.FromArgb(col.A, col.R, col.B, col.G))

                        End If
                    Next
                Next
                ' The suffix matches the swap applied above, so the three options write different
                ' files: photo.png with the red/green option becomes photo_rg.png in the same
                ' folder.
                If RadioButton_RB.Checked Then
                    strNewFileName = strFolder + Path.DirectorySeparatorChar + strFileName + "_rb" + strExt
                ElseIf RadioButton_RG.Checked Then
                    strNewFileName = strFolder + Path.DirectorySeparatorChar + strFileName + "_rg" + strExt
                Else
                    strNewFileName = strFolder + Path.DirectorySeparatorChar + strFileName + "_bg" + strExt
                End If
                imgDist.Save(strNewFileName, Ext2ImageFormat(strExt))
                MsgBox(strNewFileName + "に保存しました。", MsgBoxStyle.OkOnly, Me.Text)
            Catch ex As Exception
                ' ex.ToString includes the stack trace; after the message the loop continues with
                ' the next dropped file.
                MsgBox(ex.ToString + vbCrLf + vbCrLf + _
                       "処理中のファイル名：" + sFile, MsgBoxStyle.Critical, "エラー")
            Finally
                ' Both bitmaps are disposed whether the save succeeded or threw, which also
                ' releases the hold a file-loaded Bitmap keeps on its source file.
                If imgDist IsNot Nothing Then imgDist.Dispose()
                If imgSrc IsNot Nothing Then imgSrc.Dispose()
            End Try
        Next
        LabelStatus.Text = "ここに画像ファイルをドロップ"
    End Sub

    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Without a non-None effect here, the form never raises DragDrop; only files are accepted.
        e.Effect = If(e.Data.GetDataPresent(DataFormats.FileDrop), DragDropEffects.All, DragDropEffects.None)
    End Sub

    ''' <summary>
    ''' Maps an extension, compared case-insensitively through ToUpper, to the encoder format passed
    ''' to Save.
    ''' </summary>
    Private Function Ext2ImageFormat(ByVal strExt As String) As ImageFormat
        '拡張子をイメージ形式に変換する関数
        Select Case strExt.ToUpper
            Case ".JPG", ".JPEG"
                Ext2ImageFormat = ImageFormat.Jpeg

            Case ".ICO"
                Ext2ImageFormat = ImageFormat.Icon

            Case ".BMP", ".DIB"
                Ext2ImageFormat = ImageFormat.Bmp

            Case ".EMF"
                Ext2ImageFormat = ImageFormat.Emf

            Case ".GIF"
                Ext2ImageFormat = ImageFormat.Gif

            Case ".WMF"
                Ext2ImageFormat = ImageFormat.Wmf

            Case ".TIF", ".TIFF"
                Ext2ImageFormat = ImageFormat.Tiff

            ' Any other extension, including .PNG or an empty one, is saved as PNG while the
            ' output name keeps the original extension.
            Case Else
                Ext2ImageFormat = ImageFormat.Png  'とりあえず
        End Select


    End Function

End Class
