''' <summary>
''' Holds the program's shared state as public fields, along with the routines that persist and use
''' that state. Get_Output_inf and Get_Input_inf restore the '@'-separated output record and the
''' input folder through GetSetting under Reg_Appl and Reg_Key, and open the folder dialogs when
''' nothing is stored; Put_Output_inf, Put_Input_inf and the option pair write the values back.
''' OutPut_Kakou_Ato builds OutFlNm from OutFlPre and OutFlSufix or from the original name, settles
''' name clashes through dupl_chk, then copies the file named by OoNmXx there and deletes the
''' source. Exif_Kaiseki fills the Exif_ fields from Exif_File, and Exif_Hyoji turns those fields
''' into display text, so Exif_Hyoji must run after it. Crypt_Sub and Decrypt_Sub encode and decode
''' text against the Pstr character set.
''' </summary>
Module Module1

    Declare Function DCSavetoJPEG Lib "SaveJPG.DLL" Alias "DCSavetoJPEG" (ByVal srchDC As Long, _
                                                                           ByVal srcWidth As Long, _
                                                                           ByVal srcHeight As Long, _
                                                                           ByVal jpgf As String, _
                                                                           ByVal Value As Byte, _
                                                                           ByVal Prgr As Boolean) _
                            As Integer

    ''' <summary>
    ''' Parsed once from the product version string, when the module is first used.
    ''' </summary>
    Public VerNo As System.Version = New System.Version(Application.ProductVersion)

#Region "レジストリ用の定数"
    ''' <summary>
    ''' Reg_Appl and Reg_Key are the application name and section passed to every SaveSetting and
    ''' GetSetting call below, so changing either makes previously stored settings unreachable.
    ''' </summary>
    Public Reg_Key As String = "AlbumKakou"
    Public Reg_Appl As String = "Zentaza"
    ''' <summary>
    ''' Stays "OFF" until Get_Option_Inf reads the stored option; Put_Option_inf writes it back as
    ''' the first comma field.
    ''' </summary>
    Public Reg_Opt_Exif As String = "OFF"
#End Region

    ''' <summary>
    ''' Three flags for the whole image, stored as "1" or "0" in fields 12 to 14 of the output
    ''' record; Get_Output_inf only ever sets them to True.
    ''' </summary>
    Public Zentai_TateYoko_Hiritsu As Boolean
    Public Zentai_TateYoko_Kyosei As Boolean
    Public Zentai_TateYoko_Shinai As Boolean

    ''' <summary>
    ''' The matching three flags for the cut-out area, stored in fields 15 to 17 and restored the
    ''' same way.
    ''' </summary>
    Public Kiritori_TateYoko_Hiritsu As Boolean
    Public Kiritori_TateYoko_Kyosei As Boolean
    Public Kiritori_TateYoko_Shinai As Boolean

#Region "入力ファイル関連"
    Public flnm As String
    Public PathnmWd As String
    Public PathnmRD As String
    Public ImageFl As String
    Public Org_ImageFl As String
#End Region

#Region "入力イメージ"
    Public Imgsize As Long
    Public Imgtype As String
    Public Imgcnd As Long
    Public ImgWid As Long
    Public ImgWidO As Long
    Public ImgHig As Long
    Public ImgHigO As Long
    Public FormWid As Long
    Public FormWidO As Long
    Public FormHig As Long
    Public FormHigO As Long
    Public Imgctl As String
#End Region

#Region "出力ファイル関連"
    Public OutFlPre As String
    Public OutFlSufix As Integer
    Public OutFlNm As String
    Public OutCnt As Long
    Public OoNm As String
    Public OoNmXx As String
    Public Org_flnm As String
#End Region

Public SWKakouEnd As Boolean

    Public Istr As Long, Jstr As Long
    Public Str_flnm() As String
    Public modori, ix, iy As Long
    Public sPos As System.Windows.Forms.MouseEventArgs
    Public ePos As System.Windows.Forms.MouseEventArgs
    Public O_flnm As String
    Public SwEnd As Boolean

    ''' <summary>
    ''' Character set for Crypt_Sub and Decrypt_Sub: each plain character is encoded by its 1-based
    ''' position here, so editing or reordering it changes how previously encoded text decodes.
    ''' </summary>
    Public Const Pstr As String = "a#d-b/3=Z;cVe:f4hNjKlMn8o7pqSsRT5vW0xYz2A9BDCEgFHIkJLmO1P6uQrtUwXy "

#Region "出力情報"
    ''' <summary>
    ''' Joins the output settings into one '@'-separated record under the key "output". Field order
    ''' (0 folder, 1 prefix, 2 Imgsize, 3 Imgcnd, 4 Imgtype, 5 Imgctl, 6 width, 7 height, 8 a fixed
    ''' "0", 9 and 10 form size, 11 SwKakouWriteStop as "True" or "False", 12 to 17 the six flags)
    ''' must match the indices Get_Output_inf reads; the ten trailing '@' add empty fields 18 to 27,
    ''' 28 in all.
    ''' </summary>
    Sub Put_Output_inf()
        Dim TypeOt As String
        TypeOt = PathnmWd & "@"
        TypeOt = TypeOt & OutFlPre & "@"
        TypeOt = TypeOt & Imgsize & "@"
        TypeOt = TypeOt & Imgcnd & "@"
        TypeOt = TypeOt & Imgtype & "@"
        TypeOt = TypeOt & Imgctl & "@"
        TypeOt = TypeOt & ImgWidO & "@"
        TypeOt = TypeOt & ImgHigO & "@"
        TypeOt = TypeOt & "0" & "@"
        TypeOt = TypeOt & FormWidO & "@" & FormHigO & "@" & SwKakouWriteStop

        Dim TategataH As String
        Dim TategataY As String
        Dim TategataM As String
        Dim TategataH_t, TategataY_t, TategataM_t As String

        If Zentai_TateYoko_Hiritsu Then
            TategataH_t = "1"
        Else
            TategataH_t = "0"
        End If
        If Zentai_TateYoko_Kyosei Then
            TategataY_t = "1"
        Else
            TategataY_t = "0"
        End If
        If Zentai_TateYoko_Shinai Then
            TategataM_t = "1"
        Else
            TategataM_t = "0"
        End If

        TypeOt = TypeOt & "@" & TategataH_t + "@" + TategataY_t + "@" + TategataM_t

        If Kiritori_TateYoko_Hiritsu Then
            TategataH = "1"
        Else
            TategataH = "0"
        End If
        If Kiritori_TateYoko_Kyosei Then
            TategataY = "1"
        Else
            TategataY = "0"
        End If
        If Kiritori_TateYoko_Shinai Then
            TategataM = "1"
        Else
            TategataM = "0"
        End If

        TypeOt = TypeOt & "@" & TategataH + "@" + TategataY + "@" + TategataM + "@@@@@@@@@@"

        SaveSetting(Reg_Appl, Reg_Key, "output", TypeOt)
    End Sub
    ''' <summary>
    ''' Reads the "Option" value and keeps only its first comma field, so "OFF,,,,," gives "OFF";
    ''' when nothing is stored, the sentinel "None" resets Reg_Opt_Exif to "OFF".
    ''' </summary>
    Public Sub Get_Option_Inf()
        Dim SetData As String
        Dim SetDataOp() As String
        SetData = GetSetting(Reg_Appl, Reg_Key, "Option", "None")
        If SetData = "None" Then
            Reg_Opt_Exif = "OFF"
        Else
            SetDataOp = SetData.Split(",")
            Reg_Opt_Exif = SetDataOp(0)
        End If
    End Sub

    ''' <summary>
    ''' Writes Reg_Opt_Exif followed by five empty comma fields, the layout Get_Option_Inf splits.
    ''' </summary>
    Public Sub Put_Option_inf()
        Dim TypeOt As String
        TypeOt = Reg_Opt_Exif & ",,,,,"
        SaveSetting(Reg_Appl, Reg_Key, "Option", TypeOt)
    End Sub

    ''' <summary>
    ''' Restores the record written by Put_Output_inf; field 8 is skipped. A stored record needs at
    ''' least 18 fields, because indices up to 17 are read directly, and a stored value of exactly
    ''' "None" counts as no record.
    ''' </summary>
    Sub Get_Output_inf()

        Const DeltmrConst As String = "@"
        Dim TypeOt As String
        Dim chDtX As String
        Dim chDtXX() As String
        TypeOt = GetSetting(Reg_Appl, Reg_Key, "output", "None")
        If TypeOt <> "None" Then
            chDtXX = TypeOt.Split(DeltmrConst)
            PathnmWd = chDtXX(0)
            OutFlPre = chDtXX(1)
            ' An empty stored prefix becomes "No", so numbered output names always start with some
            ' prefix.
            If OutFlPre = "" Then
                OutFlPre = "No"
            End If
            Imgsize = chDtXX(2)
            Imgcnd = chDtXX(3)
            Imgtype = chDtXX(4)
            Imgctl = chDtXX(5)
            ImgWid = chDtXX(6)
            ImgWidO = ImgWid
            ImgHig = chDtXX(7)
            ImgHigO = ImgHig
            ' Form sizes are restored only when stored, and each working size is 150 less: a
            ' stored 1000 gives FormWid 850. An empty field leaves both values as they were.
            If chDtXX(9) <> "" Then
                FormWidO = chDtXX(9)
                FormWid = FormWidO - 150
            End If
            If chDtXX(10) <> "" Then
                FormHigO = chDtXX(10)
                FormHig = FormHigO - 150
            End If
            ' Converts "True" or "False" back to Boolean; any failure, such as a missing field 11
            ' or text that does not convert, leaves the switch False.
            Try
                SwKakouWriteStop = chDtXX(11)
            Catch ex As Exception
                SwKakouWriteStop = False
            End Try
            chDtX = chDtXX(12)
            ' Each flag is set only on "1" and never cleared here, so a flag that was already True
            ' before the call stays True.
            If chDtX = "1" Then
                Zentai_TateYoko_Hiritsu = True
            End If
            chDtX = chDtXX(13)
            If chDtX = "1" Then
                Zentai_TateYoko_Kyosei = True
            End If
            chDtX = chDtXX(14)
            If chDtX = "1" Then
                Zentai_TateYoko_Shinai = True
            End If
            chDtX = chDtXX(15)
            If chDtX = "1" Then
                Kiritori_TateYoko_Hiritsu = True
            End If
            chDtX = chDtXX(16)
            If chDtX = "1" Then
                Kiritori_TateYoko_Kyosei = True
            End If
            chDtX = chDtXX(17)
            If chDtX = "1" Then
                Kiritori_TateYoko_Shinai = True
            End If
        Else
            ' With no stored record, the user picks the output folder and fixed defaults are set;
            ' ImgWid and ImgHig are left unchanged.
            Output_Folder_Set()
            Imgtype = "k"
            Imgcnd = 90
            ImgWidO = 400
            ImgHigO = 300
        End If

    End Sub
#End Region

#Region "出力フォルダ指定"
    ''' <summary>
    ''' Shows FolderBrowserDialog1 preset to the current output folder. The dialog result is not
    ''' read; only an empty SelectedPath afterwards leads to the prompt, where Cancel asks the
    ''' application to exit and OK returns with PathnmWd still empty.
    ''' </summary>
    Sub Output_Folder_Set()
        If PathnmWd <> "" Then
            開始.FolderBrowserDialog1.SelectedPath = PathnmWd
        End If
        開始.FolderBrowserDialog1.Description = "加工した画像を書込む装置とフォルダを指定"
        開始.FolderBrowserDialog1.ShowDialog()
        PathnmWd = 開始.FolderBrowserDialog1.SelectedPath
        If PathnmWd = "" Then
            If MessageBox.Show("加工した画像を書出す装置とフォルダを指定してください", "出力フォルダ指定", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                Application.Exit()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Skips the save when no input folder is set, so an empty path never replaces a stored one.
    ''' </summary>
    Sub Put_Input_inf()
        If PathnmRD = "" Then Exit Sub
        SaveSetting(Reg_Appl, Reg_Key, "input", PathnmRD)

    End Sub
    Sub Get_Input_inf()
        ' Cleared first so that Input_Folder_Set, reached when nothing is stored, opens without a
        ' preset folder.
        PathnmRD = ""
        Dim chDt As String
        chDt = GetSetting(Reg_Appl, Reg_Key, "input", "None")
        If chDt = "None" Then
            Input_Folder_Set()
        Else
            PathnmRD = chDt
        End If

    End Sub
#End Region

#Region "入力フォルダ選択"
    ''' <summary>
    ''' Follows the same pattern as Output_Folder_Set, but for the input folder PathnmRD.
    ''' </summary>
    Sub Input_Folder_Set()
        If PathnmRD <> "" Then
            開始.FolderBrowserDialog1.SelectedPath = PathnmRD
        End If
        開始.FolderBrowserDialog1.Description = "加工する画像がある装置とフォルダを指定"
        開始.FolderBrowserDialog1.ShowDialog()
        PathnmRD = 開始.FolderBrowserDialog1.SelectedPath
        If PathnmRD = "" Then
            If MessageBox.Show("加工する画像のある装置とフォルダを指定してください", "入力フォルダ指定", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                Application.Exit()
            End If
        End If
    End Sub
#End Region

    Public GazoKakou As Boolean

    ''' <summary>
    ''' Encodes wwin character by character into three-character groups appended to WWout: two
    ''' digits giving a random offset Kry, then the character of pstrx at Kry plus the character's
    ''' position in Pstr. Offsets are drawn again until that sum is at most Len(Pstr); for example,
    ''' position 5 with Kry 12 writes "12" and then the character at 17. Because Rnd picks the
    ''' offsets, the same text can encode differently each time. The position is kept in the module
    ''' field i1.
    ''' </summary>
    Public Sub Crypt_Sub(ByVal wwin, ByVal WWout)
        '       ワークのデータを暗号化する  
        Dim i2, lp As Long
        Dim PstrL As String = Pstr
        lp = Len(Pstr)
        Dim st As String
        pstrx = "a#d-b/3=Z;cVe:f4hNjKlMn8o7pqSsRT5vW0xYz2A9BDCEgFHIkJLmO1P6uQrtUwXy a#d-b/3=Z;cVe:f4hNjKlMn8o7pqSsRT5vW0xYz2A9BDCEgFHIkJLmO1P6uQrtUwXy "
        Dim cr As Long
        Dim cr1 As Long
        Dim Kry As Long

        cr = Len(wwin)
        '    暗号化する

        WWout = ""
        For i2 = 1 To cr
            st = Mid(wwin, i2, 1)
            i1 = InStr(PstrL, st)
            cr1 = (Rnd * 100)
            ' Reduces cr1 modulo lp with Int, so Kry starts in the range 0 to lp-1; the loop below
            ' redraws it while Kry plus the position exceeds lp.
            Kry = cr1 - Int(cr1 / lp) * lp
            Do Until Kry + i1 <= lp
                Kry = Int(Rnd * 100)
                Kry = Kry - Int(Kry / lp) * lp
            Loop
            ' Format "00" pads single-digit offsets (7 becomes "07"), so each input character
            ' yields exactly three output characters, which is the group size Decrypt_Sub reads.
            WWout = WWout & Format(Kry, "00") & Mid(pstrx, Kry + i1, 1)
        Next i2
    End Sub
    ''' <summary>
    ''' Reverses Crypt_Sub by reading wwin in steps of three. The first two characters give the
    ''' offset, and the position i3 whose pstrx character at offset plus i3 equals the third
    ''' character selects the plain character at i3 of Pstr. For example, "12X34Y" is read as "12X"
    ''' and then "34Y", and the loop stops once i1 reaches 7.
    ''' </summary>
    Public Sub Decrypt_Sub(ByVal wwin, ByVal WWout)
        Dim i1, i2, i3, lp As Long
        Dim st As String
        Dim PstrL As String = Pstr
        pstrx = "a#d-b/3=Z;cVe:f4hNjKlMn8o7pqSsRT5vW0xYz2A9BDCEgFHIkJLmO1P6uQrtUwXy a#d-b/3=Z;cVe:f4hNjKlMn8o7pqSsRT5vW0xYz2A9BDCEgFHIkJLmO1P6uQrtUwXy "
        Dim cr As String
        Dim cr1, xpi As Long

        lp = Len(PstrL)
        cr1 = Len(wwin)
        '    複合化する
        WWout = ""
        i1 = 1
        Do While i1 < cr1
            i2 = i1
            i1 = i1 + 3
            st = Mid(wwin, i2, 3)
            xpi = Val(Left(st, 2))
            cr = ""
            i3 = 1
            ' The scan ends at the first match, since cr is then non-empty; if no position
            ' matches, nothing is added for that group.
            Do While cr = "" And i3 < lp
                If Mid(pstrx, xpi + i3, 1) = Right(st, 1) Then
                    cr = Mid(PstrL, i3, 1)
                    WWout = WWout & cr
                End If
                i3 = i3 + 1
            Loop
        Loop
    End Sub
    ''' <summary>
    ''' Holds the dupl_chk answer; OutPut_Kakou_Ato resets it to 0, and it stays 0 when no clash was
    ''' found.
    ''' </summary>
    Public MsgRcd As Integer
    ''' <summary>
    ''' Chooses OutFlNm, then copies the file named by OoNmXx there. Numbered names use Format
    ''' "###", which does not pad: prefix "No" with OutFlSufix 6 gives "No7.jpg". When
    ''' Sw_Name_Sonomama is set, the last path part of Org_ImageFl is reused instead.
    ''' </summary>
    Public Sub OutPut_Kakou_Ato()
        '    加工して、クロップ後ファイルを出力する
        If Sw_Name_Sonomama = False Then
            OutFlSufix = OutFlSufix + 1
            OutFlNm = System.IO.Path.Combine(PathnmWd, OutFlPre + Format(OutFlSufix, "###") + ".jpg")
        Else
            Dim strNm_Org() As String
            Dim Max_no As Integer
            strNm_Org = Org_ImageFl.Split(System.IO.Path.DirectorySeparatorChar)
            Max_no = strNm_Org.GetUpperBound(0)
            ' The original file name is kept only when the path has at least two separators of the
            ' platform, e.g. "C:\a\b.jpg" or "/a/b.jpg" (upper bound 2). "C:\b.jpg" falls back to a
            ' numbered name.
            If Max_no > 1 Then
                OutFlNm = System.IO.Path.Combine(PathnmWd, strNm_Org(Max_no))
            Else
                OutFlSufix = OutFlSufix + 1
                OutFlNm = System.IO.Path.Combine(PathnmWd, OutFlPre + Format(OutFlSufix, "###") + ".jpg")
            End If
        End If
        Iok = False
        MsgRcd = 0
        ' When the name is free, dupl_chk sets Iok and leaves MsgRcd at 0; otherwise MsgRcd holds
        ' the user's answer. Yes keeps the name and overwrites, Cancel writes nothing, and No
        ' leaves Iok False so the loop below picks a free numbered name.
        dupl_chk()
        If MsgRcd = MsgBoxResult.Cancel Then Exit Sub
        If MsgRcd = MsgBoxResult.Yes Then
            Iok = True
        End If
        '    名前が重複するなら付加番を変える
        Do Until Iok
            ' Each pass raises OutFlSufix until a numbered name is unused, which also replaces a
            ' clashing original name. The loop does not run when Iok is already True.
            OutFlSufix = OutFlSufix + 1
            OutFlNm = System.IO.Path.Combine(PathnmWd, OutFlPre + Format(OutFlSufix, "###") + ".jpg")
            If Not System.IO.File.Exists(OutFlNm) Then Iok = True
        Loop
        Try
            ' The processed file is deleted only after the copy succeeds. Any error ends the sub
            ' with a message.
            FileCopy(OoNmXx, OutFlNm)
            System.IO.File.Delete(OoNmXx)
        Catch e As Exception
            MsgBox(OutFlNm & "　書込みに失敗しました　" & e.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Sets Iok True and returns without touching MsgRcd when OutFlNm does not exist; otherwise it
    ''' asks Yes/No/Cancel. DialogResult and MsgBoxResult share values (Yes 6, No 7, Cancel 2), so
    ''' the caller can compare the stored answer with MsgBoxResult.
    ''' </summary>
    Public Sub dupl_chk()
        Dim r1 As Object
        If Not System.IO.File.Exists(OutFlNm) Then
            Iok = True
            Exit Sub
        End If
        Iok = False

        r1 = "重複"
        Dim str1 As Object
        str1 = OutFlNm & "　ファイル名が重複しています　はい=上塗りします　いいえ=付加番を付け替えて別名で書込みます　キャンセル=書込みません　"
        MsgRcd = MessageBox.Show(str1, r1, MessageBoxButtons.YesNoCancel)
    End Sub
    Public SwClip As Boolean
    Public Sw切取り範囲設定 As Boolean
    Public Sw加工結果書込み As Boolean
    Public Swon As Boolean = False
    ''' <summary>
    ''' Reads the property items of Exif_File and fills the Exif_ text fields, each as a Japanese
    ''' label followed by the value. Only names containing ".jpg" or ".JPG" are processed; other
    ''' files return before the fields are cleared, so those fields keep the previous image's
    ''' values.
    ''' </summary>
    Public Sub Exif_Kaiseki()
        Dim iExt As Long
        Dim glaph As Object
        Dim imgPrpItm As Imaging.PropertyItem
        Dim pitem() As Imaging.PropertyItem
        Dim Idxno, Typepitem As Integer
        Dim strWk1 As String
        Dim ltmp1, ltmp2 As Long
        Dim stmp1, stmp2 As String
        Dim RatDbl() As String
        Dim RatDlt As Int16
        Dim RatDlt1() As String
        Dim strngtmp As String = ""


        iExt = InStr(Exif_File, ".jpg")
        If iExt = 0 Then
            iExt = InStr(Exif_File, ".JPG")
        End If
        If iExt = 0 Then Exit Sub
        ' Loaded from the file itself: Mono's System.Drawing gives no property items to a picture
        ' read from a stream.
        glaph = Image.FromFile(Exif_File)
        ' The items are taken into pitem before Dispose releases the image file, and the loop then
        ' works on that array alone.
        pitem = glaph.PropertyItems
        glaph.Dispose()

        Idxno = 0

        Dim asciiEncoding As New System.Text.ASCIIEncoding()

        Exif_Maker = ""
        Exif_Model = ""
        Exif_Satsueibi = ""
        Exif_Size_yoko = ""
        Exif_Size_tate = ""
        Exif_Muki = ""
        Exif_Roshutsu = ""
        Exif_F = ""
        Exif_Iso = ""
        Exif_RokoHosei = ""
        Exif_Shotenkyori = ""
        Exif_WhiteBalance = ""
        Exif_Kyori = ""
        Exif_Kogen = ""
        Exif_Flash = ""
        Exif_Gps_WE = ""
        Exif_Gps_keido = ""
        Exif_Gps_NS = ""
        Exif_Gps_Ido = ""
        Typepitem = 0
        ' Idxno advances in step with the For Each, so pitem(Idxno) is always the current
        ' imgPrpItm.
        For Each imgPrpItm In pitem
            ' Tag ids become hex without leading zeros, so 0x010F is "10F" and GPS tag 1 is "1",
            ' matching the Case labels below.
            strWk1 = imgPrpItm.Id.ToString("X")
            Typepitem = pitem(Idxno).Type

            '1 = バイトの配列。2 = ASCII文字列。ヌル終了でなければならない。
            '3 = ショート (16 ビット符号無し整数) 。
            '4 = ロング (32 ビット符号無し整数) 。
            '5 = 符号無し有理数。2 つの ULONG で構成されます。1 つは分子で、もう 1 つは分母です。
            '9 = ロング (32 ビット符号つき整数)。
            '10 = 符号つき有理数。2 つの SLONG で構成されます。1 つは分子で、もう 1 つは分母です。
            Select Case Typepitem
                ' Byte arrays become hyphen-separated hex pairs, such as "01-02".
                Case 1
                    strngtmp = BitConverter.ToString(pitem(Idxno).Value, 0)
                Case 2
                    ' The last character, the NUL terminator that ends EXIF ASCII values, is
                    ' dropped.
                    strngtmp = asciiEncoding.GetString(pitem(Idxno).Value)
                    strngtmp = strngtmp.Substring(0, strngtmp.Length - 1)
                Case 3
                    ltmp1 = BitConverter.ToUInt16(pitem(Idxno).Value, 0)
                    strngtmp = ltmp1.ToString
                Case 4
                    ltmp1 = BitConverter.ToUInt32(pitem(Idxno).Value, 0)
                    strngtmp = ltmp1.ToString
                ' Rationals are kept as "numerator denominator" for the tag cases to split, for
                ' example "1 125".
                Case 5
                    ltmp1 = BitConverter.ToUInt32(pitem(Idxno).Value, 0)
                    ltmp2 = BitConverter.ToUInt32(pitem(Idxno).Value, 4)
                    strngtmp = ltmp1.ToString & " " & ltmp2.ToString
                Case 9
                    ltmp1 = BitConverter.ToInt32(pitem(Idxno).Value, 0)
                    strngtmp = ltmp1.ToString
                Case 10
                    ltmp1 = BitConverter.ToInt32(pitem(Idxno).Value, 0)
                    ltmp2 = BitConverter.ToInt32(pitem(Idxno).Value, 4)
                    strngtmp = ltmp1.ToString & " " & ltmp2.ToString
            End Select

            stmp1 = ""
            stmp2 = ""

            strWk1 = strWk1.ToUpper

            ' An empty value clears the id, so the item falls to Case Else and no field is set.
            If strngtmp = "" Then
                strWk1 = ""
            End If
            Select Case strWk1
                Case "10F"
                    stmp1 = "メーカー:"
                    Exif_Maker = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "110"
                    stmp1 = "モデル:"
                    Exif_Model = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "9003"
                    stmp1 = "撮影日時:"
                    Exif_Satsueibi = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "A002"
                    stmp1 = "幅:"
                    Exif_Size_yoko = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "A003"
                    stmp1 = "縦:"
                    Exif_Size_tate = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "112"
                    stmp1 = "向き:"
                    Exif_Muki = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                ' A shutter time stored as "1 125" becomes "1/125秒".
                Case "829A"           '露出時間(ｼｬｯﾀｰｽﾋﾟｰﾄﾞ)
                    stmp1 = "露出時間(ｼｬｯﾀｰｽﾋﾟｰﾄﾞ):"
                    RatDbl = strngtmp.Split(" ")
                    strngtmp = RatDbl(0) + "/" + RatDbl(1) + "秒"
                    Exif_Roshutsu = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "829D"           'レンズF値(絞)
                    stmp1 = "レンズF値(絞):"
                    RatDbl = strngtmp.Split(" ")
                    ' Divides numerator by denominator to get the f-number, so "28 10" gives "
                    ' F2.8".
                    strngtmp = "  F" & Format(RatDbl(0) / RatDbl(1), "0.##")
                    Exif_F = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "8827"           'ISO
                    stmp1 = "ISO:"
                    Exif_Iso = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "9204"           '露光補正
                    stmp1 = "露光補正:"
                    RatDlt1 = strngtmp.Split(" ")
                    ' RatDlt is an Int16, so the quotient is rounded to a whole EV: "-2 3" gives
                    ' -1 and "1 3" gives 0.
                    RatDlt = RatDlt1(0) / RatDlt1(1)
                    strngtmp = " EV=" & RatDlt
                    Exif_RokoHosei = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "9206"           '距離
                    stmp1 = "距離:"
                    Exif_Kyori = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "9208"           '光源
                    stmp1 = "光源:"
                    Exif_Kogen = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "9209"           'ﾌﾗｯｼｭ
                    stmp1 = "フラッシュ:"
                    Exif_Flash = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                ' Ids 1 to 4 are compared as bare hex, so any item carrying one of those ids fills
                ' the matching GPS field.
                Case "3"            '東西
                    stmp1 = "東西:"
                    Exif_Gps_WE = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "4"            '経度
                    stmp1 = "経度:"
                    Exif_Gps_keido = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "1"            '南北
                    stmp1 = "南北:"
                    Exif_Gps_NS = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case "2"            '緯度
                    stmp1 = "緯度:"
                    Exif_Gps_Ido = stmp1 + strngtmp
                    stmp2 = stmp1 + strngtmp
                Case Else
                    stmp1 = ""
                    strngtmp = ""
                    stmp2 = ""
            End Select
            Idxno = Idxno + 1
        Next imgPrpItm
    End Sub
    Public Exif_Pro_Hantei As Boolean = False
    Public Exif_File As String = "" ' チェックするjpg画像ファイルの名前
    Public Exif_Maker As String = ""
    Public Exif_Model As String = ""
    Public Exif_Size_yoko As String = ""
    Public Exif_Size_tate As String = ""
    Public Exif_Muki As String = ""
    Public Exif_Roshutsu As String = ""
    Public Exif_F As String = ""
    Public Exif_Iso As String = ""
    Public Exif_RokoHosei As String = ""
    Public Exif_Shotenkyori As String = ""
    Public Exif_WhiteBalance As String = ""
    Public Exif_Kyori As String = ""
    Public Exif_Kogen As String = ""
    Public Exif_Flash As String = ""
    Public Exif_Gps_WE As String = ""
    Public Exif_Gps_keido As String = ""
    Public Exif_Gps_NS As String = ""
    Public Exif_Gps_Ido As String = ""
    ''' <summary>
    ''' Joins the non-empty Exif_ fields into Exif_HyojiYo, one per line with vbCrLf, and ends with
    ''' the file size from FileLen, with no line break after it. Exif_Kyori, Exif_Kogen, Exif_Flash
    ''' and the Exif_Gps_ fields are not added to the text.
    ''' </summary>
    Public Sub Exif_Hyoji()
        Dim strWk As String
        Dim Strcl As String
        strWk = ""
        Strcl = vbCrLf
        If Exif_Maker <> "" Then
            strWk = strWk & Exif_Maker & Strcl
        End If
        If Exif_Model <> "" Then
            strWk = strWk & Exif_Model & Strcl
        End If
        If Exif_Satsueibi <> "" Then
            strWk = strWk & Exif_Satsueibi & Strcl
        End If
        ' Height appears only together with a width, and is appended even when it is empty.
        If Exif_Size_yoko <> "" Then
            strWk = strWk & Exif_Size_yoko & "   " & Exif_Size_tate & Strcl
        End If
        ' Only the values 6 and 8 get upright wording; anything else, including a missing tag, is
        ' shown as normal. Exif_Muki is replaced by this text, so Exif_Kaiseki must run again
        ' before a further call, or the orientation falls to Case Else.
        Select Case Exif_Muki
            Case "向き:6"
                Exif_Muki = "縦向き(左が上)"
            Case "向き:8"
                Exif_Muki = "縦向き(右が上)"
            Case Else
                Exif_Muki = "横向き(普通)"
        End Select
        strWk = strWk & Exif_Muki & Strcl

        If Exif_Roshutsu <> "" Then
            strWk = strWk & Exif_Roshutsu & Strcl
        End If
        If Exif_F <> "" Then
            strWk = strWk & Exif_F & Strcl
        End If

        If Exif_Iso <> "" Then
            strWk = strWk & Exif_Iso & Strcl
        End If
        If Exif_RokoHosei <> "" Then
            strWk = strWk & Exif_RokoHosei & Strcl
        End If
        If Exif_Shotenkyori <> "" Then
            strWk = strWk & Exif_Shotenkyori & Strcl
        End If
        If Exif_WhiteBalance <> "" Then
            strWk = strWk & Exif_WhiteBalance & Strcl
        End If

        strWk = strWk & "容量　" & FileLen(Exif_File) & "バイト"

        Exif_HyojiYo = strWk
    End Sub
    Public Sw_Exif_hyoji As Boolean
    Public Exif_HyojiYo As String
    Public Exif_Satsueibi As String
    Public Sw_Name_Sonomama As Boolean
    Public SwKakouWriteStop As Boolean

    Public LoadMapSize As System.Drawing.Point
    Public MapYoyu As Integer = 100
    Public SwRotateOk As Boolean
    Public iret, pstrx, pstry As Integer
    Public RotateNo As Integer
    ''' <summary>
    ''' RotateNo indexes both this array and RotateRate, so 1 gives "左横を上に" together with -90.
    ''' </summary>
    Public RotateKubun As String() = {"回転無し", "左横を上に", "右横を上に", "上下を逆転"}
    Public RotateRate As Integer() = {0, -90, 90, 180}

    Public Iok, Shusei As Boolean

    Public AW, InA As String

    Public Sw_First, Sw_ClipMode As Boolean
    Public ia, irir, ill, ilp As Integer
    Public a, isize, i, j, i1, b As Integer
    Public xx, yy, Xxo, Yyo As Long
End Module
