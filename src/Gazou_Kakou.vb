' Shows a photo in PictureBox3, turned upright from its file name or Exif orientation, and lets
' the user cut out a part of it with the mouse. A left drag draws a dashed frame; on release,
' Mouseup_shori maps that frame from the displayed size back to LoadMapSize, copies that part into
' PictureBox2 and saves it as temporg.jpg in PathnmWd. Clicks and menu items zoom the box by 10%
' and a right drag moves it. Each zoom or move reloads and re-turns the image through Exif_Kaiseki
' and then Picturebox3_Rotate_Check, which must run in that order. A middle click, a click on the
' cut part or MenuItem4 ends the work through Kakou_End.
Option Strict Off

Imports System
#Region "インポート"  '属性でのアクセスに必要
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.OleDb
#End Region
Public Class 切取用画像
    ''' <summary>
    ''' Mouse-down point in the parent's client coordinates.
    ''' </summary>
    Private ptDrag As Point
    ''' <summary>
    ''' Latest drag point, updated on each left-button move.
    ''' </summary>
    Private Sta_Pt As Point
    ''' <summary>
    ''' Ansi marshals jpgf as a single-byte string for the native library.
    ''' </summary>
    Public Declare Ansi Function DCSavetoJPEG Lib "SaveJPG.DLL" (ByVal srchDC As Integer, ByVal srcWidth As Integer, ByVal srcHeight As Integer, ByVal jpgf As String, ByVal Value As Byte, ByVal Prgr As Boolean) As Integer
    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        ' sPos and ePos both start at the press point, so a release without movement reads as a
        ' click in PictureBox3_MouseUp.
        sPos = e
        ePos = e
        ptDrag = PictureBox3.Parent.PointToClient(e.Location)
    End Sub
    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim g As Graphics = PictureBox3.CreateGraphics
            Dim p As Pen = New Pen(Color.Yellow, 1)
            p.DashStyle = Drawing2D.DashStyle.Dash
            ' Refresh wipes the previous frame, and the new one is drawn to the last stored ePos
            ' before ePos moves on, so the frame trails the pointer by one move event.
            PictureBox3.Refresh()
            g.DrawRectangle(p, sPos.X, sPos.Y, ePos.X - sPos.X, ePos.Y - sPos.Y) '前のと結ぶ
            ePos = e
            Sta_Pt = e.Location
            g.Dispose()
            p.Dispose()
        End If
    End Sub
    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        ePos = e
        ' Equal press and release points mean a click: middle ends the work, left zooms in by 10%
        ' and any other button zooms out by 10%. A zoom click still falls through to
        ' Mouseup_shori, which stops at its size check.
        If ePos.X = sPos.X And ePos.Y = sPos.Y Then    ' マウスのクリック
            If e.Button = Windows.Forms.MouseButtons.Middle Then
                Kakou_End()
                Exit Sub
            ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
                With PictureBox3
                    ' Integer sizes round the product, so 200×150 becomes 220×165. The limit is
                    ' checked after resizing, and Zoom mode keeps the image's aspect inside the
                    ' new box.
                    .Height *= 1.1
                    .Width *= 1.1
                    If .Height > FormHigO Or .Width > FormWidO Then Exit Sub
                    .SizeMode = PictureBoxSizeMode.Zoom
                    Exif_File = Org_ImageFl
                    Call Exif_Kaiseki()
                    Call Picturebox3_Rotate_Check()
                End With
            Else
                With PictureBox3
                    .Height *= 0.9
                    .Width *= 0.9
                    If .Height < 30 Or .Width < 30 Then Exit Sub
                    .SizeMode = PictureBoxSizeMode.Zoom
                    Exif_File = Org_ImageFl
                    Call Exif_Kaiseki()
                    Call Picturebox3_Rotate_Check()
                End With
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right drag moves the box by the pointer offset: pressing at (100,100) and
            ' releasing at (130,90) shifts it 30 right and 10 up.
            Dim wl As System.Drawing.Point = PictureBox3.Location
            wl.X -= (sPos.X - ePos.X)
            wl.Y -= (sPos.Y - ePos.Y)
            PictureBox3.Location = wl
            Exif_File = Org_ImageFl
            Call Exif_Kaiseki()
            Call Picturebox3_Rotate_Check()
            Exit Sub
        End If
        Call Mouseup_shori()
    End Sub
    Private Sub Mouseup_shori()
        Dim bitmap As Bitmap
        Dim g As Graphics
        PictureBox3.Refresh()
        g = PictureBox3.CreateGraphics
        Dim p As Pen = New Pen(Color.Black, 1)
        p.DashStyle = Drawing2D.DashStyle.Dash
        g.DrawRectangle(p, sPos.X, sPos.Y, ePos.X - sPos.X, ePos.Y - sPos.Y) '前のと結ぶ
        g.Dispose()
        p.Dispose()
        ' Only a drag right and down of at least 2 pixels each way makes a cut; clicks and
        ' reversed drags stop here after the black frame is drawn.
        If ePos.X - sPos.X < 2 Or ePos.Y - sPos.Y < 2 Then Exit Sub
        Dim w_spt As New Point
        Dim w_ept As New Point
        Dim PcimSize As Point
        w_spt.X = sPos.X
        w_spt.Y = sPos.Y
        w_ept.X = ePos.X
        w_ept.Y = ePos.Y
        PcimSize = PictureBox3.Size
        ' Maps display coordinates to image pixels with the ratio of LoadMapSize to the current
        ' box size. With LoadMapSize 1000×800 and the box zoomed to 1100×880, a drag from (110,88)
        ' to (550,440) maps to (100,80)–(500,400), a 400×320 cut.
        w_spt.X = w_spt.X * LoadMapSize.X / PcimSize.X
        w_spt.Y = w_spt.Y * LoadMapSize.Y / PcimSize.Y
        w_ept.X = ePos.X * LoadMapSize.X / PcimSize.X
        w_ept.Y = ePos.Y * LoadMapSize.Y / PcimSize.Y

        PictureBox3.Refresh()

        ' The copy comes from the loaded image at its own pixel size, not from the screen, so the
        ' frame lines are not in it.
        bitmap = New Bitmap(PictureBox3.Image) '描画領域のコピー

        With PictureBox2
            ' Releases the previous cut's bitmap before it is replaced.
            If .Image IsNot Nothing Then .Image.Dispose()
            .Image = New Bitmap(w_ept.X - w_spt.X, w_ept.Y - w_spt.Y) 'イメージ初期化
            ' AutoSize makes PictureBox2 take the cut's exact pixel size.
            .SizeMode = PictureBoxSizeMode.AutoSize
            g = Graphics.FromImage(.Image)
        End With
        PictureBox2.Visible = True
        Dim destR As New Rectangle(w_spt.X, w_spt.Y, w_ept.X - w_spt.X, w_ept.Y - w_spt.Y)
        ' The source rectangle destR is copied 1:1 in pixels to the top-left of the new bitmap.
        g.DrawImage(bitmap, 0, 0, destR, GraphicsUnit.Pixel) '描画
        bitmap.Dispose()
        g.Dispose()
        ImageFl = System.IO.Path.Combine(PathnmWd, "temporg.jpg")
        ' Removes any earlier cut so the new file replaces it.
        If File.Exists(ImageFl) Then File.Delete(ImageFl)
        PictureBox2.Image.Save(ImageFl, Imaging.ImageFormat.Jpeg)
    End Sub

    Private Sub 切取用画像_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure while loading is swallowed and the form opens as it is.
        Try
            PictureBox2.Visible = False
            With PictureBox3
                .SizeMode = PictureBoxSizeMode.AutoSize ' PictureBoxのサイズを画像の大きさに合わせる
                Exif_File = Org_ImageFl
                Call Exif_Kaiseki() '回転方向の確認
                Call Picturebox3_Rotate_Check()
                ' The form is sized to the upright image plus 50 pixels each way. LoadMapSize
                ' keeps this first AutoSize size as the base for mapping cuts at any zoom.
                Me.Width = .Width + 50
                Me.Height = .Height + 50
            End With
            Me.Refresh()
            LoadMapSize = PictureBox3.Size
        Catch ex As Exception 'とにかく
        End Try
    End Sub

    Private Sub Picturebox3_Rotate_Check() '回転チェック
        ' Each call reloads the file, so earlier turns are dropped and a turn is not applied on
        ' top of an earlier one.
        PictureBox3.Load(Org_ImageFl)
        Dim rsw As Integer = RotateNo
        ' With SwRotateOk the file name decides: only a name with a Rotate marker is turned, and
        ' of (90), (180) and (270) the last one found wins, giving 1, 3 or 2. A name without the
        ' marker leaves 0 and no turn.
        If SwRotateOk = True Then
            Dim i As Integer = 0
            rsw = 0
            i = InStr(Org_ImageFl, "R o t a t e")
            If i = 0 Then i = InStr(Org_ImageFl, "Rotate")
            If i Then
                i = InStr(Org_ImageFl, "(90)")
                If i Then rsw = 1
                i = InStr(Org_ImageFl, "(180)")
                If i Then rsw = 3
                i = InStr(Org_ImageFl, "(270)")
                If i Then rsw = 2
            End If
        End If
        Select Case rsw
            Case 1
                With PictureBox3
                    .Image.RotateFlip(Drawing.RotateFlipType.Rotate90FlipNone)
                    ' Setting the image to itself makes the box show the turned bitmap.
                    .Image = .Image
                End With
            Case 2
                With PictureBox3
                    .Image.RotateFlip(Drawing.RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
                End With
            Case 3
                With PictureBox3
                    .Image.RotateFlip(Drawing.RotateFlipType.Rotate180FlipNone)
                    .Image = .Image
                End With
            ' Case 10 follows the Exif orientation read by Exif_Kaiseki: 6 turns 90° clockwise and
            ' 8 turns 270°, while other orientations exit unchanged.
            Case 10
                Select Case Exif_Muki
                    Case "縦向き(左が上)", "向き:6"
                        With PictureBox3
                            .Image.RotateFlip(Drawing.RotateFlipType.Rotate90FlipNone)
                            .Image = .Image
                        End With
                    Case "縦向き(右が上)", "向き:8"
                        With PictureBox3
                            .Image.RotateFlip(Drawing.RotateFlipType.Rotate270FlipNone)
                            .Image = .Image
                        End With
                    Case Else
                        Exit Sub
                End Select
            ' Codes 4 to 9 and any other value leave the image as loaded and skip the save below.
            Case 4, 5, 6, 7, 8, 9 ' 4:上下反転 5:右 90°回転及び上下反転 6:右 90°回転  7:左 90°回転及び上下反転 8:左 90°回転  9:180°回転
                Exit Sub
            Case Else
                Exit Sub
        End Select
        PictureBox3.Refresh()
        ' Only rotated images reach here, so ImageFl is written only when a turn was applied, and
        ' only while no part is cut out: ImageFl then holds the cut-out part.
        If PictureBox2.Image Is Nothing Then PictureBox3.Image.Save(ImageFl, Imaging.ImageFormat.Jpeg)
    End Sub

    ''' <summary>
    ''' Clicking the cut part with any button ends the work.
    ''' </summary>
    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp

        Call Kakou_End()
    End Sub
    Private Sub Kakou_End()

        ' Marks the work finished, closes this form and loads temporg.jpg, the last saved cut,
        ' into 開始.PictureBox1.
        SWKakouEnd = True
        Me.Dispose()
        GazoKakou = True
        OoNmXx = System.IO.Path.Combine(PathnmWd, "temporg.jpg")
        開始.PictureBox1.Load(OoNmXx)

    End Sub

    ''' <summary>
    ''' Menu form of the zoom-out click: shrinks the box by 10%, then reloads and re-turns the
    ''' image.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        With PictureBox3
            .Height *= 0.9
            .Width *= 0.9
            If .Height < 30 Or .Width < 30 Then Exit Sub
            .SizeMode = PictureBoxSizeMode.Zoom
            Exif_File = Org_ImageFl
            Call Exif_Kaiseki()
            Call Picturebox3_Rotate_Check()
        End With
    End Sub

    ''' <summary>
    ''' Menu form of the zoom-in click, bounded by FormHigO and FormWidO.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        With PictureBox3
            .Height *= 1.1
            .Width *= 1.1
            If .Height > FormHigO Or .Width > FormWidO Then Exit Sub
            .SizeMode = PictureBoxSizeMode.Zoom
            Exif_File = Org_ImageFl
            Call Exif_Kaiseki()
            Call Picturebox3_Rotate_Check()
        End With
    End Sub

    ''' <summary>
    ''' Menu form of the middle click that ends the work.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

        Call Kakou_End()
    End Sub
End Class
