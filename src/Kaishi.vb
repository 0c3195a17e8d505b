''' <summary>
''' Runs the main album-processing window. It walks a sorted list of JPEG files from the input
''' folder, or takes a bitmap from the clipboard, shows each picture turned as set, and writes a
''' resized, size-limited JPEG copy of it. DirRead fills the shared list Str_flnm(1..Istr), and
''' Load_Image moves the shared 1-based cursor Jstr, copies the picture to temporg.jpg in the work
''' folder and lets Rotate_Check turn it. A write goes through Pic2_Draw, which scales the shown
''' picture to the output box, saves temp.jpg and searches for a JPEG quality whose work.jpg fits
''' the size target. Mouse and menu handlers adjust Jstr before calling Load_Image, which adds one
''' before it loads, and End_Shori then exits the application once SwEnd has been set.
''' </summary>
Public Class 開始

    ''' <summary>
    ''' True when Rotate_Check last turned the picture a quarter turn (90 or 270 degrees), so its
    ''' sides are swapped; Kakou_Setting reads it to swap the output width and height.
    ''' </summary>
    Dim Sw_tategata As Boolean
    Dim stax, stay, x, y As Integer

    ''' <summary>
    ''' Takes a bitmap from the clipboard into PictureBox1 and saves it as temporg.jpg in the work
    ''' folder, with a copy as work.jpg. ImageFl and Org_ImageFl both point to that saved copy, so
    ''' later rotation and EXIF steps read it as if it were a loaded file. Nothing is loaded when
    ''' the clipboard holds no bitmap.
    ''' </summary>
    Private Sub ClipBord_Out()
        'Bitmapデータを取得
        Dim d As IDataObject = Clipboard.GetDataObject
        If d IsNot Nothing AndAlso d.GetDataPresent(DataFormats.Bitmap) Then
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            PictureBox1.Image = CType(d.GetData(DataFormats.Bitmap), Image)
            ImageFl = System.IO.Path.Combine(PathnmWd, "temporg.jpg")
            Org_ImageFl = ImageFl
            Try
                PictureBox1.Image.Save(ImageFl, Imaging.ImageFormat.Jpeg)
                OoNmXx = System.IO.Path.Combine(PathnmWd, "work.jpg")
                ' Overwrite is allowed, so a work.jpg left from an earlier picture is replaced.
                System.IO.File.Copy(ImageFl, OoNmXx, True)
            Catch e As Exception
                MsgBox("クリップボードからの取り込み失敗")
            End Try
        End If
        '解放
        Clipboard.Clear()
    End Sub

    ''' <summary>
    ''' Moves the cursor Jstr one step forward and shows that picture; in clip mode it only reads
    ''' the clipboard. After the last picture the user is asked whether to go over the list again:
    ''' Yes restarts at 1, and No sets SwEnd so the caller's End_Shori exits. Callers that want the
    ''' current picture again subtract 1 from Jstr first, and those that want the previous one
    ''' subtract 2: with Jstr = 3, Jstr - 2 = 1, and the increment gives 2.
    ''' </summary>
    Friend Sub Load_Image()
        Dim Xbai, xs, ys As Long
        If Sw_ClipMode Then
            ClipBord_Out()
            Return
        End If
        ' An empty list (Istr below 1) leaves everything as it is.
        If Istr < 1 Then
            Exit Sub
        End If

        ' A negative cursor, as left by stepping back from the first picture, is clamped so the
        ' increment lands on 1. With Jstr = 1, going back gives -1, then 0, then 1.
        If Jstr < 1 Then
            Jstr = 0
        End If
        Jstr = Jstr + 1
        If Jstr > Istr Then
            If MessageBox.Show("すべて処理が終わりました。修正がありますか", "完了確認", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                Jstr = 1
            Else
                SwEnd = True
                Exit Sub
            End If
        End If
        ' The previous written result is hidden until Pic2_Draw shows the next one.
        PictureBox2.Visible = False
        Org_ImageFl = Str_flnm(Jstr)

        Try
            ' AutoSize makes the box take the picture's own pixel size, which the size check below
            ' reads after Rotate_Check has loaded and turned it.
            PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
        Catch ex As Exception
        End Try
        ' The original is never changed; it is copied to temporg.jpg. Any old copy is deleted
        ' first, because File.Copy without overwrite throws when the target exists.
        ImageFl = System.IO.Path.Combine(PathnmWd, "temporg.jpg")
        If System.IO.File.Exists(ImageFl) Then
            System.IO.File.Delete(ImageFl)
        End If
        System.IO.File.Copy(Org_ImageFl, ImageFl)

        Me.Text = Org_ImageFl
        Exif_Hyoji_Shori()
        Rotate_Check()
        xs = PictureBox1.Width
        ys = PictureBox1.Height
        ' A picture larger than the area FormWid x FormHig is scaled so its longer side fits, and
        ' the other side is scaled by the same whole percentage Xbai. Example: area height 700 and
        ' a picture 1000 wide and 1500 high give Xbai = 70000 / 1500 = 46.67, stored as 47, so the
        ' box becomes 470 x 700.
        If ys > FormHig Or xs > FormWid Then
            If ys > xs Then
                PictureBox1.Height = FormHig
                Xbai = (FormHig * 100) / ys
                PictureBox1.Width = xs * Xbai * 0.01
            Else
                PictureBox1.Width = FormWid
                Xbai = (FormWid * 100) / xs
                PictureBox1.Height = ys * Xbai * 0.01
            End If
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            ' Zoom with the reloaded temporg.jpg draws the whole picture, turned if it was, inside
            ' the smaller box.
            PictureBox1.Load(ImageFl)
        End If
        xs = PictureBox1.Width
        ys = PictureBox1.Height
        Me.Refresh()

    End Sub


    ''' <summary>
    ''' Reloads the original picture into PictureBox1, turns it in memory by the rotation code, and
    ''' saves the turned result over temporg.jpg (ImageFl). Code 1 turns 90 degrees, 2 turns 270, 3
    ''' turns 180, and 10 follows the EXIF orientation. For 0, for 4 to 9, for other codes and for
    ''' EXIF values that need no turn it returns early, so nothing is saved and temporg.jpg keeps
    ''' the unturned copy.
    ''' </summary>
    Private Sub Rotate_Check()
        Dim Rot As Integer
        Dim Pnt As Int32
        PictureBox1.Load(Org_ImageFl)
        Rot = RotateNo
        ' With SwRotateOk the code comes from Org_ImageFl instead of RotateNo. The checks run in the
        ' order 90, 180, 270, and a later match overrides an earlier one. Note that 270 maps to
        ' code 2 and 180 to code 3.
        If SwRotateOk Then
            Pnt = 0
            Rot = 0
            ' The spaced form is tried first, then the plain word; only a name holding one of them
            ' is searched for an angle.
            Pnt = InStr(Org_ImageFl, "R o t a t e")
            If Pnt = 0 Then
                Pnt = InStr(Org_ImageFl, "Rotate")
            End If
            If Pnt Then
                Pnt = InStr(Org_ImageFl, "(90)")
                If Pnt Then
                    Rot = 1
                End If
                Pnt = InStr(Org_ImageFl, "(180)")
                If Pnt Then
                    Rot = 3
                End If
                Pnt = InStr(Org_ImageFl, "(270)")
                If Pnt Then
                    Rot = 2
                End If
            End If
        End If
        ' Reset for every picture, so only a quarter turn done here marks the picture as tall.
        Sw_tategata = False
        Select Case Rot
            Case 1
                With PictureBox1
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    ' RotateFlip changes the bitmap in place; assigning the image back makes the
                    ' box pick up its new size and repaint.
                    .Image = .Image
                    Sw_tategata = True
                End With
            Case 2
                With PictureBox1
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
                    Sw_tategata = True
                End With
            Case 3
                With PictureBox1
                    .Image.RotateFlip(RotateFlipType.Rotate180FlipNone)
                    .Image = .Image
                End With
            ' Code 10 reads the EXIF orientation of the original file through Exif_Kaiseki, which
            ' leaves it in Exif_Muki. Orientation 6 turns 90 degrees and 8 turns 270, and both
            ' mark the picture as tall.
            Case 10
                Exif_File = Org_ImageFl
                Exif_Kaiseki()
                Select Case Exif_Muki
                    Case "縦向き(左が上)", "向き:6"
                        With PictureBox1
                            .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                            .Image = .Image
                        End With
                        Sw_tategata = True

                    Case "縦向き(右が上)", "向き:8"
                        With PictureBox1
                            .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                            .Image = .Image
                        End With
                        Sw_tategata = True
                    Case Else
                        Exit Sub
                End Select
            Case 4, 5, 6, 7, 8, 9
                Exit Sub
            Case Else
                Exit Sub

        End Select

        PictureBox1.Refresh()
        ' Only a turned picture reaches this save, so temporg.jpg then holds the turned version
        ' that Load_Image reloads for zooming.
        PictureBox1.Image.Save(ImageFl, Imaging.ImageFormat.Jpeg)
    End Sub

    ''' <summary>
    ''' Collects every .jpg under targetDirectory, subfolders included, sorts them by full path and
    ''' stores them without gaps in Str_flnm(1..Istr). New entries go after the current Istr, so
    ''' callers set Istr to 0 first. A failure while listing is swallowed and keeps whatever was
    ''' found before it. An empty path returns with the list unchanged.
    ''' </summary>
    Shared Sub DirRead(ByVal targetDirectory As String)
        If targetDirectory = "" Then Exit Sub
        ' Slot 0 is never filled and stays Nothing; after sorting, Nothing comes first and is
        ' dropped in the copy loop.
        Dim FilLst(1) As String
        Dim Fli, FlCnt As Integer
        Try
            ' Subfolders are read into the same list: a call per subfolder would overwrite
            ' Str_flnm and Istr with its own files.
            Dim fileEntries As String() = System.IO.Directory.GetFiles(targetDirectory, "*.jpg", System.IO.SearchOption.AllDirectories)
            Dim fileName As String
            ' ファイルリストのループ
            For Each fileName In fileEntries
                If fileName <> "" Then
                    Dim fileAttrs As FileAttribute
                    fileAttrs = System.IO.File.GetAttributes(fileName)
                    If fileAttrs <> FileAttribute.Directory Then
                        Istr = Istr + 1
                        ' The array grows one slot per file, so the index of the last entry equals
                        ' the count so far.
                        ReDim Preserve FilLst(Istr)
                        FilLst(Istr) = fileName
                    End If
                End If
            Next
        Catch e As Exception

        End Try
        ' Sorting compares whole path strings, and that order is the order in which the user steps
        ' through the pictures.
        Array.Sort(FilLst)

        Try
            FlCnt = 0
            For Fli = 0 To Istr
                ' In VB, Nothing equals "", so empty slots are skipped and Str_flnm is filled from
                ' index 1 without gaps.
                If FilLst(Fli) <> "" Then
                    FlCnt = FlCnt + 1
                    ReDim Preserve Str_flnm(FlCnt)
                    Str_flnm(FlCnt) = FilLst(Fli)
                End If
            Next
        Catch e As Exception

        End Try
        ' Istr now counts only the stored names and matches the upper bound of Str_flnm.
        Istr = FlCnt
    End Sub
    ''' <summary>
    ''' Startup reads options and folders, builds the picture list and sizes the window. It then
    ''' shows the first picture unless a compression size must be set first.
    ''' </summary>
    Private Sub 開始_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "アルバム加工開始　 Ver " & VerNo.Major & "." & VerNo.Minor
        Get_Option_Inf()
        ' With EXIF on, rotation follows the EXIF orientation (code 10) instead of the file name.
        If Reg_Opt_Exif = "ON" Then
            RotateNo = 10
            SwRotateOk = False
        End If

        ' Get_Output_inf is called until it leaves a non-empty work folder; the input folder loop
        ' below works the same way.
        Do Until PathnmWd <> ""
            Get_Output_inf()
        Loop

        ' A saved work folder that no longer exists stops startup here, before any list is read.
        If Not IO.Directory.Exists(PathnmWd) Then
            MsgBox(PathnmWd & " 指定された書込みフォルダが削除されています。上段メニューから設定をしてください")
            Exit Sub
        End If

        Istr = 0

        Do Until PathnmRD <> ""
            Get_Input_inf()
        Loop
        Option_Set()
        DirRead(PathnmRD)

        ' With no pictures and Swon false, the form switches to clip mode and waits for a
        ' clipboard capture.
        If Swon = False And Istr = 0 Then
            Sw_ClipMode = True
            MessageBox.Show("画像がありません。クリップモード(Alt+PrtScrで画面を取込む)利用してください。")
            Exit Sub
        Else
            Swon = True
        End If
        Set_Mode_In_File()
        ' FormWidO of 0 means no window size has been stored, so the form is maximized and that
        ' size recorded. The picture area FormWid x FormHig is the window size less MapYoyu on
        ' each axis.
        If FormWidO = 0 Then
            Me.WindowState = FormWindowState.Maximized
            FormWidO = Me.Width
            FormHigO = Me.Height
            FormWid = FormWidO - MapYoyu
            FormHig = FormHigO - MapYoyu
        Else
            Me.WindowState = FormWindowState.Normal
            Me.Width = FormWidO
            Me.Height = FormHigO
        End If

        ' No compression size is set yet. The main form is disabled while 圧縮設定 collects it, and
        ' Load_Image is not reached here. The form is shown after Load whatever Visible says here, so
        ' it is not shrunk: Mono fails to paint a shown form smaller than its menu bar.
        If ImgHig = 0 Or ImgWid = 0 Then
            Me.Visible = False
            Me.Enabled = False
            圧縮設定.Show()
            Exit Sub
        End If
        ' Jstr 0 makes Load_Image show picture 1.
        Jstr = 0
        Load_Image()
    End Sub

    ''' <summary>
    ''' Syncs the menu check marks with the write-confirmation flag and the rotation setting.
    ''' Name-based rotation (SwRotateOk) leaves all fixed-angle items unchecked, and any code other
    ''' than 1, 2, 3 or 10 shows as no rotation.
    ''' </summary>
    Sub Option_Set()
        If SwKakouWriteStop = False Then
            wrtbef_kakunin_off.Checked = True
            wrtbef_kakunin_on.Checked = False
        Else
            wrtbef_kakunin_on.Checked = True
            wrtbef_kakunin_off.Checked = False
        End If
        Rotate0.Checked = False
        Rotate90.Checked = False
        RotateM90.Checked = False
        Rotate180.Checked = False
        RotateAuto.Checked = False
        MenuItem21.Checked = SwRotateOk

        If SwRotateOk = True Then Exit Sub
        Select Case RotateNo
            Case 1
                Rotate90.Checked = True
            Case 2
                RotateM90.Checked = True
            Case 3
                Rotate180.Checked = True
            Case 10
                RotateAuto.Checked = True
            Case Else
                Rotate0.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Once SWKakouEnd has been set, the next release on the picture writes the result and moves
    ''' on, whatever the button. Otherwise the middle button opens the crop form, and the right
    ''' button skips to the next picture without writing. Any other button writes and, unless write
    ''' confirmation is on, moves on.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        If SWKakouEnd Then
            SWKakouEnd = False
            ' The EXIF window is hidden while the result is drawn and shown again afterwards.
            If Sw_Exif_hyoji Then
                EXIF情報.Visible = False
            End If
            Pic2_Draw()
            If Sw_Exif_hyoji Then
                EXIF情報.Visible = True
            End If
            Load_Image()
            End_Shori()
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            ' Stepping back one means the next Load_Image shows this same picture again.
            Jstr = Jstr - 1
            GazoKakou = False
            切取用画像.Show()
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            SwEnd = False
            Load_Image()
            End_Shori()
            ' In clip mode the picture just read is released from the box; errors such as a
            ' missing image are ignored.
            If Sw_ClipMode Then
                Try
                    PictureBox1.Image.Dispose()
                    PictureBox1.Image = Nothing
                Catch e2 As Exception
                End Try

            End If
        Else
            Pic2_Draw()
            If Sw_ClipMode Then
                PictureBox1.Image.Dispose()
                PictureBox1.Image = Nothing
            End If
            ' With confirmation on (SwKakouWriteStop), the result stays on screen and nothing
            ' advances here.
            If SwKakouWriteStop = False Then
                Load_Image()
                End_Shori()
            End If

        End If

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CommandMenu.Visible = False
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CommandMenu.Visible = False
        CommandMenu.Visible = True

    End Sub

    ''' <summary>
    ''' Sizes PictureBox2, which sets the pixel size of the written picture, from the output size
    ''' ImgWidO x ImgHigO and the whole-picture mode flags. A tall displayed picture under forced
    ''' size gets the output sides swapped. When several mode flags are set, later blocks override
    ''' earlier ones, and any exception keeps the size as it was.
    ''' </summary>
    Private Sub Kakou_Setting()
        If PictureBox1.Width < PictureBox1.Height Then
            '横幅が長いときのみ強制
            If Zentai_TateYoko_Kyosei Then
                PictureBox2.Width = ImgHigO
                PictureBox2.Height = ImgWidO
                Exit Sub
            End If
        End If
        Try
            If Zentai_TateYoko_Hiritsu Then
                xx = ImgWid
                yy = ImgHig
                ' Sides are swapped when Rotate_Check turned the picture a quarter turn, so a
                ' landscape output size becomes portrait.
                If Sw_tategata = False Then
                    PictureBox2.Width = ImgWidO
                    PictureBox2.Height = ImgHigO
                Else
                    PictureBox2.Width = ImgHigO
                    PictureBox2.Height = ImgWidO
                End If
                ' Zero or negative sizes fall back to 100.
                If xx < 1 Then
                    xx = 100
                End If
                If yy < 1 Then
                    yy = 100
                End If
            End If
            If Zentai_TateYoko_Kyosei Then
                xx = ImgWidO
                yy = ImgHigO
                PictureBox2.Width = xx
                PictureBox2.Height = yy
            End If
            ' With no fixed ratio, the output keeps the displayed size of PictureBox1.
            If Zentai_TateYoko_Shinai Then
                PictureBox2.Width = PictureBox1.Width
                PictureBox2.Height = PictureBox1.Height

            End If
        Catch e As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Produces the written picture. PictureBox1's image is scaled to PictureBox2's size, saved as
    ''' temp.jpg and shown in PictureBox2, then re-encoded to work.jpg by a halving search on JPEG
    ''' quality. A crop result (GazoKakou true, file mode) keeps PictureBox2's size unless the crop
    ''' ratio flag asks for Kakou_Setting.
    ''' </summary>
    Private Sub Pic2_Draw()
        PictureBox2.Visible = True
        If GazoKakou = False Or Sw_ClipMode = True Then
            Kakou_Setting()
        Else
            If Kiritori_TateYoko_Hiritsu Then
                Kakou_Setting()
            End If
        End If

        ' Forced size stretches to the exact box; otherwise the picture keeps its proportions.
        If Zentai_TateYoko_Kyosei Then
            PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
        End If

        ' b1 is a copy, so it can be released at once; b2 stays as PictureBox2's image after the
        ' old image is disposed.
        Dim b1 As New System.Drawing.Bitmap(PictureBox1.Image)
        Dim b2 As New System.Drawing.Bitmap(b1, PictureBox2.Width, PictureBox2.Height)
        b1.Dispose()
        OoNm = System.IO.Path.Combine(PathnmWd, "temp.jpg")
        If System.IO.File.Exists(OoNm) Then
            System.IO.File.Delete(OoNm)
        End If
        b2.Save(OoNm, Imaging.ImageFormat.Jpeg)
        If PictureBox2.Image IsNot Nothing Then PictureBox2.Image.Dispose()
        PictureBox2.Image = b2
        Dim Quality As Integer
        Dim FLen As Int64
        Dim ZumiFl As Boolean
        Dim i As Integer
        Dim ImgLen2 As Int64
        ' The target size is in bytes. With Imgtype "%" it is Imgcnd percent of temp.jpg, so a
        ' 2000000-byte file at 30 gives 600000; otherwise Imgcnd is taken as kilobytes times 1000.
        If Imgtype = "%" Then
            ImgLen2 = FileLen(OoNm) * Imgcnd * 0.01
        Else
            ImgLen2 = Imgcnd * 1000
        End If

        ' Quality starts at 50 and goes up when work.jpg is below the target and down otherwise.
        ' The step halves after each encode: 50, 25, 12, 6, 3, 2, 1, then 0, since each half is
        ' rounded to Int64 (12.5 to 12, 1.5 to 2, 0.5 to 0). The encode made with step 0 ends the
        ' loop, so each write makes 8 encodes and work.jpg holds the last one.
        Quality = 50
        i = 0
        Dim Chusi As Int64 = 50
        ZumiFl = False
        Do While ZumiFl = False And i < 15
            Call Gazou_Henkan(OoNm, Quality)
            ' FLen is read from OoNmXx, the work.jpg path that Gazou_Henkan has just written.
            FLen = FileLen(OoNmXx)
            If Chusi < 1 Then
                ZumiFl = True
                Exit Do
            End If
            If FLen < ImgLen2 Then
                Quality = Quality + Chusi
            Else
                Quality = Quality - Chusi
            End If
            Chusi = Chusi * 0.5

            i = i + 1

        Loop
        If i > 15 Then
            MsgBox("ファイルサイズ圧縮回数　" & i)
        End If

        ' These shared flags are cleared after every write.
        Swon = False
        Iok = False
        Shusei = False
        Me.Refresh()

        ' With confirmation on, OutPut_Kakou_Ato is left to PictureBox2_Click.
        If SwKakouWriteStop = False Then
            OutPut_Kakou_Ato()
        End If

    End Sub


    ''' <summary>
    ''' Re-encodes fileName as JPEG at the given quality into work.jpg in the work folder, replacing
    ''' any old one. It sets the shared OoNmXx to that path so callers can read its size.
    ''' </summary>
    Public Shared Sub Gazou_Henkan(ByVal fileName As String, ByVal Quality As Integer)
        'アルファ付きにするには To Imaging.ImageFormat.Png
        Dim b1 As New System.Drawing.Bitmap(fileName)

        Dim ep As New System.Drawing.Imaging.EncoderParameters(1)
        Dim ecp_qlt As New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CLng(Quality))
        ep.Param(0) = ecp_qlt
        Dim ici As System.Drawing.Imaging.ImageCodecInfo
        ici = GetEncoderInfo("image/jpeg")
        OoNmXx = System.IO.Path.Combine(PathnmWd, "work.jpg")
        If System.IO.File.Exists(OoNmXx) Then
            System.IO.File.Delete(OoNmXx)
        End If
        b1.Save(OoNmXx, ici, ep)
        b1.Dispose()

    End Sub
    ''' <summary>
    ''' Returns the first installed encoder whose MIME type matches, or Nothing when none does.
    ''' </summary>
    Private Shared Function GetEncoderInfo(ByVal mineType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encs As System.Drawing.Imaging.ImageCodecInfo()
        encs = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        For j = 0 To encs.Length - 1
            If encs(j).MimeType = mineType Then
                Return encs(j)
            End If
        Next j
        Return Nothing
    End Function
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click

    End Sub

    ''' <summary>
    ''' Ends the session: End_Shori removes the work files, saves settings and exits.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        SwEnd = True
        End_Shori()
    End Sub

    ''' <summary>
    ''' Back: subtracting 2 lets Load_Image's increment land on the previous picture.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        SwEnd = False
        Jstr = Jstr - 2
        Load_Image()
        End_Shori()
    End Sub

    ''' <summary>
    ''' Skip: shows the next picture without writing.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Load_Image()
        End_Shori()
    End Sub

    ''' <summary>
    ''' Writes the result and, unless confirmation is on, moves to the next picture.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Pic2_Draw()
        If SwKakouWriteStop = False Then
            Load_Image()
            End_Shori()
        End If
    End Sub
    ''' <summary>
    ''' Acts only when SwEnd is set. It deletes temporg.jpg and work.jpg from the work folder,
    ''' stores the output and input settings, and exits the application.
    ''' </summary>
    Private Sub End_Shori()
        If SwEnd Then
            ImageFl = System.IO.Path.Combine(PathnmWd, "temporg.jpg")
            If System.IO.File.Exists(ImageFl) Then
                System.IO.File.Delete(ImageFl)
            End If
            ImageFl = System.IO.Path.Combine(PathnmWd, "work.jpg")
            If System.IO.File.Exists(ImageFl) Then
                System.IO.File.Delete(ImageFl)
            End If
            Put_Output_inf()
            Put_Input_inf()
            Application.Exit()
        End If
    End Sub
    ''' <summary>
    ''' Applies the chosen window size and recomputes the picture area with MapYoyu. SwEnd is
    ''' cleared first, since the current picture is only shown again, not finished.
    ''' </summary>
    Private Sub Map_Set()
        Me.Width = FormWidO
        Me.Height = FormHigO
        FormWid = FormWidO - MapYoyu
        FormHig = FormHigO - MapYoyu
        SwEnd = False
        ' Stepping back 1 reloads the current picture at the new window size.
        Jstr = Jstr - 1
        Load_Image()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' 回転処理 from the menu: the current picture is loaded again, so Load_Image turns it and lays the
    ''' box out for it. A clipboard picture is turned in place, since Load_Image would read the
    ''' clipboard again.
    ''' </summary>
    Private Sub Kaiten_Saihyoji()
        If Sw_ClipMode Then
            Rotate_Check()
        Else
            Jstr = Jstr - 1
            Load_Image()
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Hides and disables the main form while the compression settings form is open.
    ''' </summary>
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Me.Visible = False
        Me.Enabled = False
        Me.Height = 0
        Me.Width = 0
        圧縮設定.Show()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim O_bun As String
        O_bun = InputBox("加工した画像ファイルの名前の固定部分を指定してください", "名前の指定 <<<この名前に連番が振られます>>>", OutFlPre)
        ' Cancel returns an empty string, which leaves the name as it is.
        If O_bun = OutFlPre Or O_bun = "" Then
            Return
        End If
        OutFlPre = O_bun
        ' A new fixed name part restarts the serial number at 0.
        OutFlSufix = 0
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        状況.Show()
    End Sub

    ''' <summary>
    ''' Each fixed-angle item sets its code, turns off name-based rotation and refreshes the checks
    ''' through Option_Set. It then shows the current picture again, turned that way. The item is
    ''' unchecked first so that Option_Set alone decides the marks.
    ''' </summary>
    Private Sub Rotate90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rotate90.Click
        Rotate90.Checked = False
        RotateNo = 1
        SwRotateOk = False
        Option_Set()
        Kaiten_Saihyoji()
    End Sub

    Private Sub RotateM90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateM90.Click
        RotateM90.Checked = False
        RotateNo = 2
        SwRotateOk = False
        Option_Set()
        Kaiten_Saihyoji()
    End Sub

    Private Sub Rotate0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rotate0.Click
        Rotate0.Checked = False
        RotateNo = 0
        SwRotateOk = False
        Option_Set()
        Kaiten_Saihyoji()
    End Sub

    Private Sub Rotate180_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rotate180.Click
        Rotate180.Checked = False
        RotateNo = 3
        SwRotateOk = False
        Option_Set()
        Kaiten_Saihyoji()
    End Sub

    ''' <summary>
    ''' Switches to name-based rotation; RotateNo 0 means no fixed turn is kept.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        MenuItem21.Checked = False
        SwRotateOk = True
        RotateNo = 0
        Option_Set()
        Kaiten_Saihyoji()
    End Sub

    ''' <summary>
    ''' A release on the form outside the picture moves on without writing; the right button goes
    ''' back one picture (Jstr - 2).
    ''' </summary>
    Private Sub 開始_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            SwEnd = False
            Jstr = Jstr - 2
        End If

        Load_Image()
        End_Shori()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        GazoKakou = False
        切取用画像.Show()
    End Sub

    ''' <summary>
    ''' Each size item fixes the window's outer size and lets Map_Set lay the window out again; the
    ''' maximized item records the maximized size instead.
    ''' </summary>
    Private Sub mapsize1024768_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mapsize1024768.Click
        Me.WindowState = FormWindowState.Normal
        FormWidO = 1024
        FormHigO = 768
        Map_Set()
    End Sub

    Private Sub mapsize12801024_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mapsize12801024.Click
        Me.WindowState = FormWindowState.Normal
        FormWidO = 1280
        FormHigO = 1024
        Map_Set()
    End Sub
    Private Sub mapsize1280800_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mapsize1280800.Click
        Me.WindowState = FormWindowState.Normal
        FormWidO = 1280
        FormHigO = 800
        Map_Set()
    End Sub

    Private Sub mapsize800600_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mapsize800600.Click
        Me.WindowState = FormWindowState.Normal
        FormWidO = 800
        FormHigO = 600
        Map_Set()
    End Sub

    Private Sub mapsizemax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mapsizemax.Click
        Me.WindowState = FormWindowState.Maximized
        FormWidO = Me.Width
        FormHigO = Me.Height
        Map_Set()
    End Sub

    ''' <summary>
    ''' Picks a new input folder, rebuilds the list from scratch and shows its first picture in file
    ''' mode.
    ''' </summary>
    Private Sub inp_folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inp_folder.Click
        Input_Folder_Set()
        Istr = 0
        DirRead(PathnmRD)
        Sw_ClipMode = False
        Jstr = 0
        Load_Image()
    End Sub

    Private Sub inp_clip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sw_ClipMode = True
    End Sub

    Private Sub MenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sw_ClipMode = True
    End Sub

    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sw_ClipMode = False
    End Sub

    Private Sub wrtbef_kakunin_off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrtbef_kakunin_off.Click
        SwKakouWriteStop = False
    End Sub

    Private Sub wrtbef_kakunin_on_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrtbef_kakunin_on.Click
        SwKakouWriteStop = True
    End Sub
    ''' <summary>
    ''' When the options menu opens, its checks are matched to the current state. A window size that
    ''' is not one of the four presets shows as maximized.
    ''' </summary>
    Private Sub Shori_Option_Set_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles Shori_Option_Set.Select
        If SwKakouWriteStop = False Then
            wrtbef_kakunin_off.Checked = True
            wrtbef_kakunin_on.Checked = False
        Else
            wrtbef_kakunin_on.Checked = True
            wrtbef_kakunin_off.Checked = False
        End If
        mapsize12801024.Checked = False
        mapsize1280800.Checked = False
        mapsize1024768.Checked = False
        mapsize800600.Checked = False
        mapsizemax.Checked = False

        If FormWidO = 1280 And FormHigO = 1024 Then
            mapsize12801024.Checked = True
            Exit Sub
        End If
        If FormWidO = 1280 And FormHigO = 800 Then
            mapsize1280800.Checked = True
            Exit Sub
        End If
        If FormWidO = 1024 And FormHigO = 768 Then
            mapsize1024768.Checked = True
            Exit Sub
        End If
        If FormWidO = 800 And FormHigO = 600 Then
            mapsize800600.Checked = True
            Exit Sub
        End If
        mapsizemax.Checked = True
    End Sub

    ''' <summary>
    ''' Returns to file mode and shows the current picture again; without a list it asks for a
    ''' folder.
    ''' </summary>
    Private Sub get_file_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles get_file.Click
        Set_Mode_In_File()
        If Istr > 0 Then
            Jstr = Jstr - 1
            Load_Image()
        Else
            MsgBox("画像ファイルのあるフォルダを指定してください")
            Exit Sub
        End If

    End Sub

    Private Sub get_clip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles get_clip.Click
        Set_Mode_In_Clip()
    End Sub
    Private Sub Set_Mode_In_File()
        get_file.Checked = True
        get_clip.Checked = False
        MenuItem10.Text = "書込んで次(左クリック)"
        Sw_ClipMode = False
        MenuItem11.Enabled = True
        MenuItem12.Enabled = True
    End Sub
    ''' <summary>
    ''' Clip mode disables next and back, which work only on the file list, and reads the clipboard
    ''' at once.
    ''' </summary>
    Private Sub Set_Mode_In_Clip()
        get_clip.Checked = True
        get_file.Checked = False
        MenuItem10.Text = "クリップからの画像を書込む"
        Sw_ClipMode = True
        MenuItem11.Enabled = False
        MenuItem12.Enabled = False
        ClipBord_Out()
    End Sub

    Private Sub MenuItem2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Output_Folder_Set()
    End Sub
    Dim Msgrcd As Integer
    ''' <summary>
    ''' After OK, deletes every .jpg directly in the work folder and leaves subfolders alone. The
    ''' first file that cannot be deleted ends the loop with a message.
    ''' </summary>
    Private Sub MenuItem3_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim FileMei As String
        Dim fileEntries As String()
        If PathnmWd = """ then " Then
            MsgBox("書込みフォルダがまだ設定されていません。新規または既存フォルダを指定してください。")
            Exit Sub
        End If

        Dim MsgBoxTitle As Object = "フォルダ内の画像を削除"
        Dim MsgBoxText As Object = "加工画像を書き出すフォルダ　" & PathnmWd & "　内にある画像をすべて削除しますが良いですか?"
        Msgrcd = MessageBox.Show(MsgBoxText, MsgBoxTitle, MessageBoxButtons.OKCancel)

        If Msgrcd = System.Windows.Forms.DialogResult.OK Then
            If System.IO.Directory.Exists(PathnmWd) Then
                Try
                    fileEntries = System.IO.Directory.GetFiles(PathnmWd, "*.jpg")
                    For Each FileMei In fileEntries
                        If FileMei <> "" Then
                            System.IO.File.Delete(FileMei)
                        End If
                    Next
                Catch ex As Exception
                    MsgBox("削除できない画像があります　" & ex.Message)
                End Try
            End If

        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Clicking the result writes it through OutPut_Kakou_Ato and moves on.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        OutPut_Kakou_Ato()
        Load_Image()
        End_Shori()
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim A As String = "http://www.software-page.example/soft.shtml"
        System.Diagnostics.Process.Start(A)
    End Sub

    ''' <summary>
    ''' Toggles between keeping the source name and using serial names for written pictures.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        If Sw_Name_Sonomama Then
            Sw_Name_Sonomama = False
        Else
            Sw_Name_Sonomama = True
        End If
        If Sw_Name_Sonomama Then
            MsgBox("加工した画像の名前に囲う前の名前をそのまま使います。 この指定は交互に切り替わります。")
        Else
            MsgBox("加工した画像の名前は連番になります。 この指定は交互に切り替わります。")
        End If
    End Sub

    ''' <summary>
    ''' Toggles EXIF display, stores the option, and applies display and rotation again to the shown
    ''' picture. Turning it off closes the EXIF window.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        If Reg_Opt_Exif = "ON" Then
            Reg_Opt_Exif = "OFF"
            If Sw_Exif_hyoji = True Then
                Sw_Exif_hyoji = False
                EXIF情報.Dispose()
            End If
        Else
            Reg_Opt_Exif = "ON"
        End If
        Put_Option_inf()
        Exif_Hyoji_Shori()
        Rotate_Check()

    End Sub
    ''' <summary>
    ''' With EXIF on, parses the original file and fills the EXIF window, opening the window only
    ''' the first time.
    ''' </summary>
    Private Sub Exif_Hyoji_Shori()
        If Reg_Opt_Exif = "ON" Then

            Exif_File = Org_ImageFl
            Exif_Kaiseki()
            If Sw_Exif_hyoji = False Then
                Sw_Exif_hyoji = True
                EXIF情報.Show()
            End If
            Exif_Hyoji()
            EXIF情報.Label1.Text = Exif_HyojiYo
            EXIF情報.Label2.Text = Exif_File

        End If
    End Sub

    ''' <summary>
    ''' Selects EXIF-based rotation (code 10) and shows the picture again, turned by it.
    ''' </summary>
    Private Sub RotateAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateAuto.Click
        SwRotateOk = False
        RotateNo = 10
        Option_Set()
        Kaiten_Saihyoji()

    End Sub

End Class
