' Builds helical milling NC programs as G-code text in rtxt_main from tool rows read out of
' per-family CSV files, and saves that text to a file on request. The user picks a tool family
' radio and a tool (dbload and load_dat fill dat), passes Button1's depth check (which sets
' dpthchk and shows the material list), then picks a material, and hyouji fills the recommended
' speed, feed, pass count and radial step. Edits to the right-hand fields clear reculf until Input
' (Button2) is clicked. cmd_calcu then builds the radius list rr and writes a header (st_line or
' st_sub_line), one of eight path generators chosen by arc or line, down or up cut and absolute or
' incremental output, and a footer (en_line or en_sub_line). The generators share state only
' through the public fields, which cmd_calcu sets just before calling them.
Imports System.IO

Public Class Form1

    'Pich(確認用)
    Public pitch2 As Double
    ''' <summary>
    ''' Target depth as a negative Z, for example -2.1; Button1 and cmd_calcu both parse it from
    ''' txt_hukasa, and every path generator treats it as the bottom of the helix.
    ''' </summary>
    Public zdp As Double            '加工深さ（Ｚ）
    ''' <summary>
    ''' Outermost helical radius, dat(6) plus the txt_hrh compensation; cmd_calcu derives every
    ''' smaller radius in rr from it.
    ''' </summary>
    Public r0 As Double             '初期加工半径
    ''' <summary>
    ''' Radii of the passes, 18 slots (0 to 17): the fill loop in cmd_calcu needs nr of at most 18,
    ''' and the zero-cut shift writes rr(nr), so with that option nr must be at most 17.
    ''' </summary>
    Public rr(17) As Double         '加工半径
    ''' <summary>
    ''' Spindle speed text copied from txt_rpm2 by cmd_calcu without parsing.
    ''' </summary>
    Public rpm2 As String           '回転数
    ''' <summary>
    ''' Feed written after F on each pass's lead-in arc in every generator.
    ''' </summary>
    Public vf2 As Integer           '送り速度
    ''' <summary>
    ''' Number of radial passes; hyouji and Button2 parse it from txt_kaisu2, cmd_calcu parses it
    ''' again and adds one for zero cut, and each generator loops i from nr-1 down to 0.
    ''' </summary>
    Public nr As Integer            '加工回数
    ''' <summary>
    ''' Total radial stock, dat(6) + txt_hrh - (dat(21) - dat(2)) / 2, computed by hyouji and again
    ''' by Button2.
    ''' </summary>
    Public ae As Double             '切り込み量
    ''' <summary>
    ''' Radial step per pass, ae / nr; cmd_calcu re-reads it from txt_ae2, so the value in that box
    ''' is what builds rr.
    ''' </summary>
    Public aez As Double            '１回切り込み量
    ''' <summary>
    ''' Material name as shown in cmb_hzai; hyouji matches it against fixed strings per family.
    ''' </summary>
    Public hzai As String           '材質
    Public xpos, ipos, zpos As String   '出力座標

    ''' <summary>
    ''' Fields of the tool row copied by load_dat into slots 0 to 22; slot 23 is never filled. As
    ''' read here: 0 row key, 1 label for MMTM and MMTS, 2 and 21 enter the stock formula, 3 flute
    ''' count, 5 pitch, 6 base radius, 7 pass count, 8 cut direction, 9 to 20 four groups of speed,
    ''' feed and an index passed to cul_fez, 22 effective length.
    ''' </summary>
    Public dat(23) As String        '読込データ
    ''' <summary>
    ''' Tool text from cmb_mneji, matched by load_dat against the first CSV field.
    ''' </summary>
    Public tnm As String            '工具名
    Public ynm As String            '選択項目名
    ''' <summary>
    ''' CSV file name for the checked tool family; stays empty if none of the three family radios is
    ''' checked.
    ''' </summary>
    Public fnm As String            '選択ファイル名

    ''' <summary>
    ''' Set True only by a passing Button1 check; cleared on load, on a family or tool change, on
    ''' any edit of txt_hukasa and on a failed check. cmb_hzai_SelectedIndexChanged refuses to fill
    ''' cutting data until it is True.
    ''' </summary>
    Public dpthchk As Boolean       '深さチェックフラグTrue:深さチェック済み、FALSE:深さチェック未
    ''' <summary>
    ''' Cleared by edits to rpm2, vf2, kaisu2 and hrh, including the edits hyouji makes. Set by
    ''' Input, or in cmd_calcu when all five pairs match and hrh is 0.
    ''' </summary>
    Public reculf As Boolean        'RECフラグ

    'カレントディレクトリー
    Public cDir As String

    '工具名ロード
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Start-up choices read later by cmd_calcu and the generators; the generators append a
        ' trailing dot to F words only when Radiodpe is checked, and Radiodpn is the default here.
        Radioabs.Checked = True                     '座標種類(デフォルト：絶対値)
        Radiodpn.Checked = True                     '送りデータ出力種類（デフォルト：小数点付）
        Radiomain.Checked = True                    '出力プログラム（デフォルト：メインプログラム）
        CheckBox1.Checked = True                    '円弧出力
        TextBox2.Visible = False
        TextBox1.Visible = True
        dpthchk = False
        ' The material list stays hidden until Button1 passes; cmd_calcu rejects a hidden list
        ' even when a material is selected in it.
        cmb_hzai.Visible = False
        ' reculf starts True; the TextChanged handlers clear it as soon as hyouji fills the
        ' editable fields.
        reculf = True
        'カレントディレクトリー設定
        cDir = Directory.GetCurrentDirectory
    End Sub

    'NCデータ算出
    Private Sub cmd_calcu_Click(sender As Object, e As EventArgs) Handles cmd_calcu.Click

        ' Clearing first means any rejected check below leaves the box empty, which cmd_out_Click
        ' treats as not yet calculated.
        rtxt_main.Clear()

        '工具選択判定
        If cmb_mneji.SelectedIndex = -1 Then
            ' Without a tool, dat holds no row for this run, and the depth check below reads
            ' dat(22).
            MessageBox.Show("Tool is not selected.", "ERROR")
            Exit Sub
        End If

        '材料選択チェック
        If cmb_hzai.SelectedIndex = -1 Or Not cmb_hzai.Visible Then
            ' The list is visible only after Button1 passed and no later tool or depth edit hid
            ' it, so this check also enforces the depth check. Or evaluates both sides.
            MessageBox.Show("Material is not selected.", "ERROR")
            cmb_hzai.Focus()
            Exit Sub
        End If

        '深さチェック
        If Double.Parse(txt_hukasa.Text) < (-1 * Double.Parse(dat(22))) Then
            ' Same lower bound as Button1: a depth equal to -dat(22) passes, anything deeper stops
            ' here. Double.Parse throws on a non-numeric depth. The one-pitch minimum is left to
            ' Button1.
            MessageBox.Show("The machining depth exceeds the maximum depth of the tool effective length.", "ERROR")
            txt_hukasa.Focus()
            Exit Sub
        End If

        '深さチェック済みの場合は、REC数値チェック
        Dim j As Integer
        ' hyouji fills both fields of each pair, and in doing so clears reculf through the
        ' TextChanged handlers. When all five pairs still match and the compensation is still the
        ' loaded 0, nothing was edited and Input is not required.
        Dim flg As Integer = 0
        ' Each pair is the recommended value and its editable copy; hyouji sets both sides equal,
        ' while Button2 rewrites only txt_fz2 and txt_ae2.
        If txt_rpm1.Text = txt_rpm2.Text Then
            flg += 1
        End If
        If txt_vf1.Text = txt_vf2.Text Then
            flg += 1
        End If
        If txt_kaisu1.Text = txt_kaisu2.Text Then
            flg += 1
        End If
        If txt_fz.Text = txt_fz2.Text Then
            flg += 1
        End If
        If txt_ae.Text = txt_ae2.Text Then
            flg += 1
        End If

        '5箇所REC１チェック済みとしてとする
        If flg = 5 AndAlso Double.Parse(txt_hrh.Text) = 0 Then
            ' AndAlso leaves txt_hrh unparsed unless all five pairs match; a compensation of 0
            ' means r0 stays dat(6).
            reculf = True
        End If
        'REC数値が正しくない場合、インプットボタンを促す
        If Not reculf Then
            ' Reached when an edit to speed, feed, pass count or compensation has not been
            ' confirmed with Input since; Button2 sets reculf and recomputes txt_fz2 and txt_ae2.
            MessageBox.Show("Click the ""Input""button.", "ERROR")
            Exit Sub
        End If

        rpm2 = txt_rpm2.Text                       '回転数
        ' CInt rounds to a whole feed; for example, "120.6" gives 121. F words are always written
        ' as integers.
        vf2 = CInt(txt_vf2.Text)                   '送り速度
        ' With txt_hrh at 0, r0 equals dat(6); a positive compensation moves every pass outward by
        ' the same amount.
        r0 = Double.Parse(dat(6)) + Double.Parse(txt_hrh.Text)  '初期ヘリカル半径
        ' Integer.Parse throws on a blank or fractional pass count.
        nr = Integer.Parse(txt_kaisu2.Text)        '加工回数
        aez = Double.Parse(txt_ae2.Text)           '加工１中
        ' Pitch comes from txt_pich1, which dbload filled from dat(5); zdp is re-read here,
        ' overwriting the value Button1 stored.
        pitch2 = Double.Parse(txt_pich1.Text)
        zdp = Double.Parse(txt_hukasa.Text)

        ' Radii step inward from r0: r0 = 1.2, aez = 0.25 and nr = 4 give rr = 1.2, 0.95, 0.7,
        ' 0.45. The generators run i from nr-1 down, so the smallest radius is cut first and the
        ' last pass is at r0.
        For i As Integer = 0 To nr - 1              '加工半径
            rr(i) = r0 - aez * i
        Next

        'ゼロカットあり選択の場合
        If CheckBox2.Checked Then                   'ゼロカットあり
            ' Shifts each radius up one slot, working from the top so nothing is overwritten
            ' before it is copied, then repeats rr(1) in rr(0): 1.2, 0.95, 0.7 becomes 1.2, 1.2,
            ' 0.95, 0.7 with nr = 4, so r0 is cut twice at the end.
            For j = nr - 1 To 0 Step -1             'ヘリカル半径をコピ－し１段上に
                rr(j + 1) = rr(j)
            Next
            rr(0) = rr(1)                           '先頭にコピー
            nr += 1                                 '加工回数を１加算
        End If

        ' The main header ends at Z50 under length compensation, the height the incremental
        ' generators start their offsets from; a subprogram header is only the first three lines.
        If Radiomain.Checked Then
            st_line(zdp)                            '開始データ処理
        Else
            st_sub_line(zdp)
        End If

        '加工指令
        If CheckBox1.Checked And Radiodcut.Checked And Radioinc.Checked Then        '円弧出力・ダウンカット指定・出力種類ＩＮＣの場合、
            ' Exactly one of the eight blocks runs: arcs or 10-degree line segments (CheckBox1),
            ' down cut climbing counterclockwise from zdp with G03 or up cut descending clockwise
            ' to zdp with G02 (Radiodcut), and incremental G91 or absolute output (Radioinc). Of
            ' the output options, the generators themselves read only the feed-format radio.
            inc_wg03()                                                              'サブルーチン：inc_wg03
        End If
        If CheckBox1.Checked = False And Radiodcut.Checked And Radioinc.Checked Then        '直線出力・ダウンカット指定・出力種類ＩＮＣの場合、
            inc_wg03_g01()                                                                  'サブルーチン：inc_wg03_G01
        End If
        If CheckBox1.Checked And Radiodcut.Checked = False And Radioinc.Checked Then        '円弧出力・アップカット指定・出力種類ＩＮＣの場合、
            inc_wg02()                                                                      'サブルーチン：inc_wg02
        End If
        If CheckBox1.Checked = False And Radiodcut.Checked = False And Radioinc.Checked Then        '直線出力・アップカット指定・出力種類ＩＮＣの場合、
            inc_wg02_g01()                                                                          'サブルーチン：inc_wg02_g01
        End If

        If CheckBox1.Checked And Radiodcut.Checked And Radioinc.Checked = False Then        '円弧出力・ダウンカット指定・出力種類ＡＢＳの場合、
            wg03()                                                                          'サブルーチン：wg03
        End If
        If CheckBox1.Checked = False And Radiodcut.Checked And Radioinc.Checked = False Then        '直線出力・ダウンカット指定・出力種類ＡＢＳの場合、
            wg03_g01()                                                                                  'サブルーチン：wg03_g01
        End If
        If CheckBox1.Checked And Radiodcut.Checked = False And Radioinc.Checked = False Then        '円弧出力・アップカット指定・出力種類ＡＢＳの場合、
            wg02()                                                                      'サブルーチン：wg02
        End If
        If CheckBox1.Checked = False And Radiodcut.Checked = False And Radioinc.Checked = False Then        '直線出力・アップカット指定・出力種類ＡＢＳの場合、
            wg02_g01()                                                                          'サブルーチン：wg02_g01
        End If

        'End of data
        If Radiomain.Checked Then
            ' The footer appends M30 and the tape end for a main program, or M99 for a subprogram;
            ' cmd_out writes the whole text unchanged.
            en_line()
        Else
            en_sub_line()
        End If
    End Sub

    '処理終了
    Private Sub cmd_fin_Click(sender As Object, e As EventArgs) Handles cmd_fin.Click
        ' Form2_Terms_of_service is the form's default instance, the same one Button3_Click_1
        ' shows.
        Form2_Terms_of_service.Close()                  '利用規約を閉じる
        Me.Close()
    End Sub

    'wg02
    Private Sub wg02()
        ' Absolute clockwise up-cut helix: for each radius, feed to a start height hh at or above
        ' Z0, arc out to the radius, drop half a pitch per half turn down to zdp, arc back to the
        ' centre and retract.
        Dim hh As Double
        Dim i, j As Integer
        Dim flg As Boolean
        Dim hcnt As Integer
        ' hcnt counts half turns of pitch/2 and hh is chosen so that hh - hcnt*pitch/2 lands on
        ' zdp; CInt rounds halves to even. Example: zdp = -2.1 and pitch 0.5 give 8.4, rounded to
        ' 8, and hh = -0.1, below the surface, so two more half turns make hcnt 10 and hh 0.4.
        hcnt = CInt((-zdp) * 2 / pitch2)
        hh = zdp + (hcnt * pitch2 * 0.5)
        If hh < 0 Then
            hcnt = hcnt + 2
            hh = zdp + (hcnt * pitch2 * 0.5)
        End If
        Dim W As String

        '開始データ（毎回出力）
        If Radiodpe.Checked Then                  '座標出力：G90G01Z0.2F2000.
            ' Feed to Z5 once before the first pass; every F word here follows the Radiodpe
            ' trailing-dot rule.
            W = "G90G01Z5.0F2000."
        Else                                      '座標出力：G90G01Z0.2F2000
            W = "G90G01Z5.0F2000"
        End If

        rtxt_main.Text += W & vbCrLf
        For i = (nr - 1) To 0 Step -1

            '加工開始前クリアランス設定（毎回出力）
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                ' G01 is written because the previous pass ended in G00 mode; the following Z word
                ' to hh inherits it.
                W = "G01Z0.3F300."
            Else                                        '座標出力：Z0.2F300
                W = "G01Z0.3F300"
            End If
            rtxt_main.Text += W & vbCrLf                'クリアランスまで送る

            '加工開始座標
            zpos = "Z" & Format(hh, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = zpos & "F300."
            Else                                        '座標出力：Z0.2F300
                W = zpos & "F300"
            End If
            rtxt_main.Text += W & vbCrLf                '深さまで送る

            'ヘリカル加工
            xpos = "X" & Format(rr(i), "#0.0####")
            ' Lead-in half circle from the centre (0,0) to (rr, 0) around (rr/2, 0), all at height
            ' hh; G02 stays modal for the lines that follow.
            ipos = "I" & Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：G17G02X0.2Y0.2I0.1J0.F2000.
                W = "G17G02" & xpos & ipos & "F" & vf2 & "."
            Else                                        '座標出力：G17G02X0.2Y0.2I0.1J0.F2000
                W = "G17G02" & xpos & ipos & "F" & vf2
            End If
            rtxt_main.Text += W & vbCrLf

            ' Each half turn crosses to the opposite side: from +rr the word is X-rr with I-rr,
            ' from -rr it is X+rr with I+rr, so every arc is centred on the origin. flg records
            ' which side the tool ends on.
            flg = False
            For j = 1 To hcnt
                If flg Then                         '出力座標変化（1回目:１周目Ｘマイナスプラス方向)
                    xpos = "X" & Format(rr(i), "#0.0####")
                    ipos = "I" & Format(rr(i), "#0.0####")
                    flg = False
                Else                                '出力座標変化（１回目以外:１周目ＸプラスマイナスＹマイナスの両方）
                    xpos = "X" & Format((-rr(i)), "#0.0####")
                    ipos = "I" & Format((-rr(i)), "#0.0####")
                    flg = True
                End If
                ' After j half turns Z = hh - j*pitch/2, so the last line reaches zdp; with hh
                ' 0.4, pitch 0.5 and hcnt 10 the Z words run 0.15, -0.1 and so on down to -2.1.
                zpos = "Z" & Format((hh - (pitch2 * 0.5 * j)), "#0.0####")
                W = xpos & zpos & ipos
                rtxt_main.Text += W & vbCrLf
            Next

            'アークで０．０に戻し
            If flg = False Then
                ' Return arc to X0: the tool is at +rr when flg is False, so the centre is rr/2
                ' toward the origin (I = -rr/2), and at -rr otherwise (I = +rr/2). Y is never
                ' written because every arc ends on Y = 0.
                ipos = "I" & Format((-rr(i) / 2), "#0.0####")
            Else
                ipos = "I" & Format((rr(i) / 2), "#0.0####")
            End If
            W = "X0." & ipos
            rtxt_main.Text += W & vbCrLf
            ' The rapid to Z2.5 ends the pass; the next pass begins again with the clearance line.
            W = "G00Z2.5"                                '2017.10.09 QR方向変更
            rtxt_main.Text += W & vbCrLf
        Next
    End Sub

    'wg02_G01
    Private Sub wg02_g01()

        ' Same up-cut path as wg02, but each half turn is written as 18 straight G01 moves of 10
        ' degrees with Z falling evenly along them; the lead-in and return stay arcs.
        Dim hh As Double
        Dim i, j, k, l As Integer
        Dim hcnt As Integer
        ' Same hcnt and hh rule as wg02, using Math.Round, which also rounds halves to even.
        hcnt = Math.Abs(Math.Round(zdp * 2 / pitch2))
        hh = zdp + (hcnt * pitch2 * 0.5)
        If hh < 0 Then
            hcnt = hcnt + 2
            hh = zdp + (hcnt * pitch2 * 0.5)
        End If
        Dim W, ypos As String

        'G01角度（度数法）
        Dim ka As Double = pitch2 * 0.5 / (180 / 10)
        ' ka, set just above, is the Z change per 10-degree segment: 18 segments make half a turn,
        ' so pitch 0.5 gives 0.25 / 18, about 0.013889 per line. x0, y0, xxl, yyl, x and y are
        ' reset each pass to 0, 0, rr, rr, -rr and -rr and serve as the coordinates that get
        ' rotated.
        Dim x, y, x0, y0, xx, yy, xxl, yyl, zz As Double
        Dim flg1 As Boolean
        Dim flg2 As Integer

        '開始データ（毎回出力）
        If Radiodpe.Checked Then                  '座標出力：G90G01Z0.2F2000.
            W = "G90G01Z5.0F2000."
        Else                                      '座標出力：G90G01Z0.2F2000
            W = "G90G01Z5.0F2000"
        End If

        rtxt_main.Text += W & vbCrLf
        For i = (nr - 1) To 0 Step -1

            'ヘリカル補正
            x0 = 0
            xxl = rr(i)
            x = (-rr(i))
            y0 = 0
            yyl = rr(i)
            y = (-rr(i))

            '加工開始前クリアランス設定（毎回出力）
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "Z0.3F300."
            Else                                        '座標出力：Z0.2F300
                W = "Z0.3F300"
            End If

            rtxt_main.Text += W & vbCrLf                'クリアランスまで送る
            '加工開始座標
            zpos = "Z" & Format(hh, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "G01" & zpos & "F300."
            Else                                        '座標出力：Z0.2F300
                W = "G01" & zpos & "F300"
            End If
            rtxt_main.Text += W & vbCrLf                '深さまで送る

            'ヘリカル加工
            xpos = "X" & Format(rr(i), "#0.0####")
            ' Lead-in arc as in wg02, at height hh.
            ipos = "I" & Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：G17G02X0.2Y0.2I0.1J0.F2000.
                W = "G17G02" & xpos & ipos & "F" & vf2 & "."
            Else                                        '座標出力：G17G02X0.2Y0.2I0.1J0.F2000
                W = "G17G02" & xpos & ipos & "F" & vf2
            End If

            rtxt_main.Text += W & vbCrLf

            '円弧加工座標
            ''① X=0で基準 Y=0より出力
            ''② ①の座標 -SIN(１度)
            ''③ ②の座標 -SIN(2度)
            flg1 = True
            ' k counts segments across the whole helix and is not reset between half turns, so
            ' after segment k Z = hh - k*ka, and the 18*hcnt-th segment reaches zdp.
            k = 0
            For j = 1 To hcnt
                If flg1 Then
                    'X=r0出力から
                    For l = 1 To 18
                        ' First half turn of each pair: point l is (rr, 0) turned clockwise by
                        ' 10*l degrees up to (0, -rr) at l = 9, then (0, -rr) turned further
                        ' clockwise, reaching (-rr, 0) at l = 18.
                        If l < 9 Or l = 9 Then
                            'x0,y0が基準
                            xx = yyl * Math.Cos(-10 * l * Math.PI / 180) - x0 * Math.Sin(-10 * l * Math.PI / 180)
                            yy = yyl * Math.Sin(-10 * l * Math.PI / 180) + x0 * Math.Cos(-10 * l * Math.PI / 180)
                        Else
                            'xl,ylが基準
                            flg2 = l - 9
                            xx = y0 * Math.Cos(-10 * flg2 * Math.PI / 180) - x * Math.Sin(-10 * flg2 * Math.PI / 180)
                            yy = y0 * Math.Sin(-10 * flg2 * Math.PI / 180) + x * Math.Cos(-10 * flg2 * Math.PI / 180)
                        End If
                        k += 1
                        zz = hh - k * ka
                        ' Only the very first segment carries G01, leaving the modal G02 of the
                        ' lead-in; later lines inherit it.
                        If k = 1 Then
                            xpos = "G01X" & Format(xx, "#0.0####")
                        Else
                            xpos = "X" & Format(xx, "#0.0####")
                        End If
                        ypos = "Y" & Format(yy, "#0.0####")
                        zpos = "Z" & Format(zz, "#0.0####")
                        W = xpos & ypos & zpos
                        rtxt_main.Text += W & vbCrLf
                    Next
                    flg1 = False
                Else
                    'X=-r0出力から
                    For l = 1 To 18
                        ' Second half turn: (-rr, 0) turned clockwise to (0, rr), then (0, rr)
                        ' turned on to (rr, 0) at l = 18.
                        If l <= 9 Then
                            'xl,ylが基準
                            xx = y * Math.Cos(-10 * l * Math.PI / 180) - x0 * Math.Sin(-10 * l * Math.PI / 180)
                            yy = y * Math.Sin(-10 * l * Math.PI / 180) + x0 * Math.Cos(-10 * l * Math.PI / 180)
                        Else
                            'x0,y0が基準
                            flg2 = l - 9
                            xx = y0 * Math.Cos(-10 * flg2 * Math.PI / 180) - xxl * Math.Sin(-10 * flg2 * Math.PI / 180)
                            yy = y0 * Math.Sin(-10 * flg2 * Math.PI / 180) + xxl * Math.Cos(-10 * flg2 * Math.PI / 180)
                        End If
                        k += 1
                        zz = hh - k * ka
                        If k = 1 Then
                            xpos = "G01X" & Format(xx, "#0.0####")
                        Else
                            xpos = "X" & Format(xx, "#0.0####")
                        End If
                        ypos = "Y" & Format(yy, "#0.0####")
                        zpos = "Z" & Format(zz, "#0.0####")
                        W = xpos & ypos & zpos
                        rtxt_main.Text += W & vbCrLf
                    Next
                    flg1 = True
                End If
            Next

            'アークで０．０に戻し
            If flg1 = False Then
                ' flg1 False means the last block ended at (-rr, 0), so the return centre is I =
                ' +rr/2; G02 is written again because the segments left G01 modal.
                ipos = "I" & Format((rr(i) / 2), "#0.0####")
            Else
                ipos = "I" & Format((-rr(i) / 2), "#0.0####")
            End If
            W = "G02X0." & ipos
            rtxt_main.Text += W & vbCrLf
            W = "G00Z2.5"                                '2017.10.09 QR方向変更
            rtxt_main.Text += W & vbCrLf
        Next
    End Sub

    'wg03
    Private Sub wg03()
        ' Absolute counterclockwise down-cut helix: each pass starts at zdp, arcs out to its
        ' radius, climbs half a pitch per half turn and arcs back to the centre above the surface.
        Dim i, j As Integer
        Dim flg As Boolean
        Dim hcnt As Integer
        ' No start-height correction here: hcnt is the rounded half-turn count plus 2, so the
        ' helix ends one pitch above the rounded depth. Example: zdp = -2.0 and pitch 0.5 give 8 +
        ' 2 = 10 half turns, ending at Z0.5.
        hcnt = Math.Abs(Math.Round(zdp * 2 / pitch2)) + 2 '（高さ/ピッチ）*2=半巻回数、プラス２段は０．０戻し+EXTニング
        Dim W As String

        '開始データ（毎回出力）
        If Radiodpe.Checked Then                  '座標出力：G90G01Z0.2F2000.
            W = "G90G01Z5.0F2000."
        Else                                      '座標出力：G90G01Z0.2F2000
            W = "G90G01Z5.0F2000"
        End If

        rtxt_main.Text += W & vbCrLf
        For i = (nr - 1) To 0 Step -1

            '加工開始前クリアランス設定（毎回出力）
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "Z0.3F300."
            Else                                        '座標出力：Z0.2F300
                W = "Z0.3F300"
            End If
            rtxt_main.Text += W & vbCrLf                'クリアランスまで送る
            '加工開始座標
            zpos = "Z" & Format(zdp, "#0.0####")
            ' Feeds straight to zdp, so the lead-in arc is cut at full depth.
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "G01" & zpos & "F300."
            Else                                        '座標出力：Z0.2F300
                W = "G01" & zpos & "F300"
            End If

            rtxt_main.Text += W & vbCrLf                '深さまで送る
            'ヘリカル加工
            xpos = "X" & Format(rr(i), "#0.0####")
            ' Lead-in half circle from (0,0) to (rr, 0) around (rr/2, 0), counterclockwise; G03
            ' stays modal through the return arc.
            ipos = "I" & Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：G17G03X0.2Y0.2I0.1J0.F2000.
                W = "G17G03" & xpos & ipos & "F" & vf2 & "."
            Else                                        '座標出力：G17G03X0.2Y0.2I0.1J0.F2000
                W = "G17G03" & xpos & ipos & "F" & vf2
            End If

            rtxt_main.Text += W & vbCrLf

            flg = False
            For j = 1 To hcnt
                If flg Then                         '出力座標変化（1回目:１周目Ｘマイナスプラス方向)
                    xpos = "X" & Format(rr(i), "#0.0####")
                    ipos = "I" & Format(rr(i), "#0.0####")
                    flg = False
                Else                                '出力座標変化（１回目以外:１周目ＸプラスマイナスＹマイナスの両方）
                    xpos = "X" & Format((-rr(i)), "#0.0####")
                    ipos = "I" & Format((-rr(i)), "#0.0####")
                    flg = True
                End If
                ' Z rises by pitch/2 per half turn: with zdp -2.0 and pitch 0.5 the Z words run
                ' -1.75, -1.5 and so on up to 0.5.
                zpos = "Z" & Format((zdp + (pitch2 * 0.5 * j)), "#0.0####")
                W = xpos & zpos & ipos
                rtxt_main.Text += W & vbCrLf
            Next
            'アークで０．０に戻し
            If flg = False Then
                ' Return arc to X0 on the side flg records, as in wg02, still G03 by modality.
                ipos = "I" & Format((-rr(i) / 2), "#0.0####")
            Else
                ipos = "I" & Format((rr(i) / 2), "#0.0####")
            End If
            W = "X0." & ipos
            rtxt_main.Text += W & vbCrLf
            W = "G00Z2.5"                                '2017.10.09 QR方向変更
            rtxt_main.Text += W & vbCrLf
        Next
    End Sub

    'wg03_G01
    Private Sub wg03_g01()
        ' Line-segment form of wg03: counterclockwise 10-degree G01 moves rising by ka each, with
        ' wg03's hcnt and arc lead-in and return.
        Dim i, j, k, l As Integer
        Dim hcnt As Integer
        hcnt = Math.Abs(Math.Round(zdp * 2 / pitch2)) + 2 '（高さ/ピッチ）*2=半巻回数、プラス２段は０．０戻し+0.75山
        Dim W, ypos As String

        'G01角度（度数法）
        Dim ka As Double = (pitch2 * 0.5) / (180 / 10)
        ' ka, set just above, is the rise per 10-degree segment, pitch / 36. The reference
        ' coordinates are reset each pass to 0, rr and -rr.
        Dim x, y, x0, y0, xx, yy, xxl, yyl, zz As Double
        Dim flg1 As Boolean
        Dim flg2 As Integer

        '開始データ（毎回出力）
        If Radiodpe.Checked Then                  '座標出力：G90G01Z0.2F2000.
            W = "G90G01Z5.0F2000."
        Else                                      '座標出力：G90G01Z0.2F2000
            W = "G90G01Z5.0F2000"
        End If

        rtxt_main.Text += W & vbCrLf
        For i = (nr - 1) To 0 Step -1

            'ヘリカル補正
            x0 = 0
            xxl = rr(i)
            x = (-rr(i))
            y0 = 0
            yyl = rr(i)
            y = (-rr(i))

            '加工開始前クリアランス設定（毎回出力）
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "Z0.3F300."
            Else                                        '座標出力：Z0.2F300
                W = "Z0.3F300"
            End If
            rtxt_main.Text += W & vbCrLf                'クリアランスまで送る

            '加工開始座標
            zpos = "Z" & Format(zdp, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "G01" & zpos & "F300."
            Else                                        '座標出力：Z0.2F300
                W = "G01" & zpos & "F300"
            End If
            rtxt_main.Text += W & vbCrLf                '深さまで送る

            'ヘリカル加工
            xpos = "X" & Format(rr(i), "#0.0####")
            ipos = "I" & Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：G17G03X0.2Y0.2I0.1J0.F2000.
                W = "G17G03" & xpos & ipos & "F" & vf2 & "."
            Else                                        '座標出力：G17G03X0.2Y0.2I0.1J0.F2000
                W = "G17G03" & xpos & ipos & "F" & vf2
            End If

            rtxt_main.Text += W & vbCrLf

            '円弧加工座標
            ''① X=0で基準 Y=0より出力
            ''② ①の座標 SIN(１度)
            ''③ ②の座標 SIN(2度)
            flg1 = True
            k = 0
            For j = 1 To hcnt
                If flg1 Then
                    'X=r0出力から
                    For l = 1 To 18
                        ' Counterclockwise: (rr, 0) turned by +10*l degrees reaches (0, rr) at l =
                        ' 9, then (0, rr) turned further reaches (-rr, 0) at l = 18.
                        If l < 9 Or l = 9 Then
                            'x0,y0が基準
                            xx = yyl * Math.Cos(10 * l * Math.PI / 180) - x0 * Math.Sin(10 * l * Math.PI / 180)
                            yy = yyl * Math.Sin(10 * l * Math.PI / 180) + x0 * Math.Cos(10 * l * Math.PI / 180)
                        Else
                            'xl,ylが基準
                            flg2 = l - 9
                            xx = y0 * Math.Cos(10 * flg2 * Math.PI / 180) - xxl * Math.Sin(10 * flg2 * Math.PI / 180)
                            yy = y0 * Math.Sin(10 * flg2 * Math.PI / 180) + xxl * Math.Cos(10 * flg2 * Math.PI / 180)
                        End If
                        k += 1
                        ' Z = zdp + k*ka with k running on across half turns, so the last segment
                        ' reaches zdp + hcnt*pitch/2, the same top as wg03.
                        zz = zdp + k * ka
                        If k = 1 Then
                            xpos = "G01X" & Format(xx, "#0.0####")
                        Else
                            xpos = "X" & Format(xx, "#0.0####")
                        End If
                        ypos = "Y" & Format(yy, "#0.0####")
                        zpos = "Z" & Format(zz, "#0.0####")
                        W = xpos & ypos & zpos
                        rtxt_main.Text += W & vbCrLf
                    Next
                    flg1 = False
                Else
                    'X=-r0出力から
                    For l = 1 To 18
                        ' Second half: (-rr, 0) turned counterclockwise to (0, -rr), then (0, -rr)
                        ' turned on back to (rr, 0).
                        If l < 9 Or l = 9 Then
                            'x0,y0が基準
                            xx = y * Math.Cos(10 * l * Math.PI / 180) - x0 * Math.Sin(10 * l * Math.PI / 180)
                            yy = y * Math.Sin(10 * l * Math.PI / 180) + x0 * Math.Cos(10 * l * Math.PI / 180)
                        Else
                            'xl,ylが基準
                            flg2 = l - 9
                            xx = y0 * Math.Cos(10 * flg2 * Math.PI / 180) - x * Math.Sin(10 * flg2 * Math.PI / 180)
                            yy = y0 * Math.Sin(10 * flg2 * Math.PI / 180) + x * Math.Cos(10 * flg2 * Math.PI / 180)
                        End If
                        k += 1
                        zz = zdp + k * ka
                        If k = 1 Then
                            xpos = "G01X" & Format(xx, "#0.0####")
                        Else
                            xpos = "X" & Format(xx, "#0.0####")
                        End If
                        ypos = "Y" & Format(yy, "#0.0####")
                        zpos = "Z" & Format(zz, "#0.0####")
                        W = xpos & ypos & zpos
                        rtxt_main.Text += W & vbCrLf
                    Next
                    flg1 = True
                End If
            Next

            'アークで０．０に戻し
            If flg1 = False Then
                ' The return centre follows the side the last block ended on, as in wg02_g01; G03
                ' is restated after the G01 segments.
                ipos = "I" & Format((rr(i) / 2), "#0.0####")
            Else
                ipos = "I" & Format((-rr(i) / 2), "#0.0####")
            End If
            W = "G03X0." & ipos
            rtxt_main.Text += W & vbCrLf
            W = "G00Z2.5"                                '2017.10.09 QR方向変更
            rtxt_main.Text += W & vbCrLf
        Next
    End Sub

    ''' <summary>
    ''' Incremental (G91) form of wg03: absolute targets are tracked in x0/x1 and z0/z1, and each
    ''' word written is the difference from the previous target, so adding the words up retraces
    ''' wg03's path from the centre.
    ''' </summary>
    Private Sub inc_wg03()
        Dim i, j As Integer
        Dim flg As Boolean
        Dim hcnt As Integer
        Dim W As String

        'INC制御座標
        Dim z0, z1, x0, x1, xx, zx As Double

        x0 = 0
        ' The first offset assumes the tool starts at Z50, where st_line's header leaves it: 5 -
        ' 50 gives G91G01Z-45.0.
        z0 = 50                         '深さ
        hcnt = Math.Abs(Math.Round(zdp * 2 / pitch2)) + 2 'ヘリカル該当0.75のため２加える

        x1 = 0
        z1 = 5                          'クリアランス
        zx = z1 - z0
        '開始データ（毎回出力）
        If Radiodpe.Checked Then                  '座標出力：G90G01Z0.2F2000.
            W = "G91G01Z" & Format(zx, "#0.0####") & "F2000."
        Else                                      '座標出力：G90G01Z0.2F2000
            W = "G91G01Z" & Format(zx, "#0.0####") & "F2000"
        End If

        rtxt_main.Text += W & vbCrLf
        x0 = 0
        z0 = z1
        For i = (nr - 1) To 0 Step -1

            ' z0 is 5 on the first pass and 2.5 after each retract, so this clearance move is
            ' Z-4.7 the first time and Z-2.2 after that.
            z1 = 0.3                                    '前位置
            zx = z1 - z0

            '加工開始前クリアランス設定（毎回出力）
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "Z" & Format(zx, "#0.0####") & "F300."
            Else                                        '座標出力：Z0.2F300
                W = "Z" & Format(zx, "#0.0####") & "F300"
            End If
            rtxt_main.Text += W & vbCrLf                'クリアランスまで送る
            z0 = z1
            ' Down from 0.3 to zdp: zdp -2.0 gives Z-2.3.
            z1 = zdp
            zx = z1 - z0
            '加工開始座標
            zpos = "Z" & Format(zx, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "G01" & zpos & "F300."
            Else                                        '座標出力：Z0.2F300
                W = "G01" & zpos & "F300"
            End If
            rtxt_main.Text += W & vbCrLf                '深さまで送る
            z0 = z1
            x1 = rr(i)
            xx = x1 - x0

            'ヘリカル加工
            xpos = "X" & Format(xx, "#0.0####")
            ipos = "I" & Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：G17G03X0.2Y0.2I0.1J0.F2000.
                W = "G17G03" & xpos & ipos & "F" & vf2 & "."
            Else                                        '座標出力：G17G03X0.2Y0.2I0.1J0.F2000
                W = "G17G03" & xpos & ipos & "F" & vf2
            End If

            rtxt_main.Text += W & vbCrLf
            x0 = x1
            z0 = z1

            'flg=0 0　ｘ座標　フラグ１　ここが違うｘ:(-rr(i))
            flg = False
            ' Each half turn moves 2*rr across: the first is X-2*rr because x0 is rr after the
            ' lead-in, the next X+2*rr, and so on. Every Z word is +pitch/2.
            For j = 1 To hcnt
                If flg Then                         '出力座標変化（1回目:１周目Ｘマイナスプラス方向)
                    x1 = rr(i)
                    xx = x1 - x0
                    xpos = "X" & Format(xx, "#0.0####")
                    ipos = "I" & Format(rr(i), "#0.0####")
                    flg = False
                Else                                '出力座標変化（１回目以外:１周目ＸプラスマイナスＹマイナスの両方）
                    x1 = (-rr(i))
                    xx = x1 - x0
                    xpos = "X" & Format(xx, "#0.0####")
                    ipos = "I" & Format((-rr(i)), "#0.0####")
                    flg = True
                End If
                z1 = zdp + (pitch2 * 0.5 * j)
                zx = z1 - z0
                zpos = "Z" & Format(zx, "#0.0####")
                W = xpos & zpos & ipos
                rtxt_main.Text += W & vbCrLf
                z0 = z1
                x0 = x1
            Next
            'アークで０．０に戻し
            If flg = False Then
                ipos = "I" & Format((-rr(i) / 2), "#0.0####")
            Else
                ipos = "I" & Format((rr(i) / 2), "#0.0####")
            End If
            ' Back to the centre: the X word is -x0, so -rr or +rr.
            x1 = 0
            xx = x1 - x0
            W = "X" & Format(xx, "#0.0####") & ipos
            rtxt_main.Text += W & vbCrLf
            z0 = z1
            x0 = x1
            ' Retract to absolute 2.5, written as 2.5 minus the top of the helix.
            z1 = 2.5
            zx = z1 - z0
            W = "G00Z" & Format(zx, "#0.0####")              '2017.10.09 QR方向変更
            rtxt_main.Text += W & vbCrLf
            ' z0 is now 2.5 for the next pass's clearance move, and x0 is already 0.
            z0 = z1

        Next

    End Sub

    ''' <summary>
    ''' Incremental form of wg03_g01: points are computed absolutely in rx, ry and zz1 as there,
    ''' while x0, y0 and z0 hold the previous point so each line writes only the change.
    ''' </summary>
    Private Sub inc_wg03_g01()
        Dim i, j, k, l, flg2 As Integer
        Dim hcnt As Integer
        Dim W, ypos As String
        Dim flg1 As Boolean

        hcnt = Math.Abs(Math.Round(zdp * 2 / pitch2)) + 2 'ヘリカル該当0.75のため２加える

        'G01角度（度数法）
        Dim ka As Double = pitch2 * 0.5 / (180 / 10)

        'ヘリカル基準座標
        Dim hx0, hxl, hx, hy0, hyl, hy, rx, ry As Double
        'INC制御座標
        Dim x0, y0, z0, x1, y1, z1, xx, yy, zx As Double

        x0 = 0
        y0 = 0
        ' Same Z50 start assumption and opening Z-45.0 move as inc_wg03.
        z0 = 50                         '深さ
        x1 = 0
        y1 = 0
        z1 = 5                          'クリアランス
        zx = z1 - z0

        '開始データ（毎回出力）
        If Radiodpe.Checked Then                  '座標出力：G90G01Z0.2F2000.
            W = "G91G01Z" & Format(zx, "#0.0####") & "F2000."
        Else                                      '座標出力：G90G01Z0.2F2000
            W = "G91G01Z" & Format(zx, "#0.0####") & "F2000"
        End If

        rtxt_main.Text += W & vbCrLf
        x0 = x1
        y0 = y1
        z0 = z1
        For i = (nr - 1) To 0 Step -1

            'ヘリカル補正
            hx0 = 0
            ' The h-prefixed values are the fixed reference coordinates for the rotation formulas,
            ' kept apart from x0 and y0, which track the current position.
            hxl = rr(i)
            hx = (-rr(i))
            hy0 = 0
            hyl = rr(i)
            hy = (-rr(i))

            z1 = 0.3                                    '前位置
            zx = z1 - z0
            '加工開始前クリアランス設定（毎回出力）
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "Z" & Format(zx, "#0.0####") & "F300."
            Else                                        '座標出力：Z0.2F300
                W = "Z" & Format(zx, "#0.0####") & "F300"
            End If
            rtxt_main.Text += W & vbCrLf                'クリアランスまで送る

            z0 = z1
            z1 = zdp
            zx = z1 - z0
            '加工開始座標
            zpos = "Z" & Format(zx, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "G01" & zpos & "F300."
            Else                                        '座標出力：Z0.2F300
                W = "G01" & zpos & "F300"
            End If
            rtxt_main.Text += W & vbCrLf                '深さまで送る

            z0 = z1
            x1 = rr(i)
            xx = x1 - x0

            'ヘリカル加工
            xpos = "X" & Format(xx, "#0.0####")
            ipos = "I" & Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：G17G03X0.2Y0.2I0.1J0.F2000.
                W = "G17G03" & xpos & ipos & "F" & vf2 & "."
            Else                                        '座標出力：G17G03X0.2Y0.2I0.1J0.F2000
                W = "G17G03" & xpos & ipos & "F" & vf2
            End If

            rtxt_main.Text += W & vbCrLf
            ' x0 is now rr; y0 keeps its previous value, which is 0 at the start and within
            ' rounding of 0 after each pass because every block ends on Y = 0.
            x0 = x1

            '円弧加工座標
            ''① X=0で基準 Y=0より出力
            ''② ①の座標 SIN(１度)
            ''③ ②の座標 SIN(2度)
            flg1 = True
            k = 0
            For j = 1 To hcnt
                If flg1 Then
                    'X=r0出力から
                    For l = 1 To 18
                        If l < 9 Or l = 9 Then
                            'x0,y0が基準
                            rx = hyl * Math.Cos(10 * l * Math.PI / 180) - hx0 * Math.Sin(10 * l * Math.PI / 180)
                            ry = hyl * Math.Sin(10 * l * Math.PI / 180) + hx0 * Math.Cos(10 * l * Math.PI / 180)
                        Else
                            'xl,ylが基準
                            flg2 = l - 9
                            rx = hy0 * Math.Cos(10 * flg2 * Math.PI / 180) - hxl * Math.Sin(10 * flg2 * Math.PI / 180)
                            ry = hy0 * Math.Sin(10 * flg2 * Math.PI / 180) + hxl * Math.Cos(10 * flg2 * Math.PI / 180)
                        End If
                        k += 1
                        ' zz1 is the absolute target zdp + k*ka; since z0 starts at zdp and then
                        ' follows zz1, every segment's Z word is ka, that is pitch / 36.
                        Dim zz1 As Double = zdp + k * ka

                        '２行目
                        x1 = rx
                        ' X and Y words are differences between consecutive circle points: with rr
                        ' 1.0 the first segment, from (1, 0) to (cos 10°, sin 10°), writes
                        ' G01X-0.01519Y0.17365.
                        xx = x1 - x0

                        If k = 1 Then
                            xpos = "G01X" & Format(xx, "#0.0####")
                        Else
                            xpos = "X" & Format(xx, "#0.0####")
                        End If

                        y1 = ry
                        yy = y1 - y0
                        zx = zz1 - z0
                        ypos = "Y" & Format(yy, "#0.0####")
                        zpos = "Z" & Format(zx, "#0.0####")
                        W = xpos & ypos & zpos
                        rtxt_main.Text += W & vbCrLf
                        x0 = x1
                        y0 = y1
                        z0 = zz1
                    Next
                    flg1 = False
                Else
                    'X=-r0出力から
                    For l = 1 To 18
                        ' Second half turn from (-rr, 0) through (0, -rr) back to (rr, 0), as in
                        ' wg03_g01.
                        If l < 9 Or l = 9 Then
                            'x0,y0が基準
                            rx = hy * Math.Cos(10 * l * Math.PI / 180) - hx0 * Math.Sin(10 * l * Math.PI / 180)
                            ry = hy * Math.Sin(10 * l * Math.PI / 180) + hx0 * Math.Cos(10 * l * Math.PI / 180)
                        Else
                            'xl,ylが基準
                            flg2 = l - 9
                            rx = hy0 * Math.Cos(10 * flg2 * Math.PI / 180) - hx * Math.Sin(10 * flg2 * Math.PI / 180)
                            ry = hy0 * Math.Sin(10 * flg2 * Math.PI / 180) + hx * Math.Cos(10 * flg2 * Math.PI / 180)
                        End If
                        k += 1
                        Dim zz1 As Double = zdp + k * ka

                        '２行目
                        x1 = rx
                        xx = x1 - x0

                        If k = 1 Then
                            xpos = "G01X" & Format(xx, "#0.0####")
                        Else
                            xpos = "X" & Format(xx, "#0.0####")
                        End If

                        y1 = ry
                        yy = y1 - y0
                        zx = zz1 - z0
                        ypos = "Y" & Format(yy, "#0.0####")
                        zpos = "Z" & Format(zx, "#0.0####")
                        W = xpos & ypos & zpos
                        rtxt_main.Text += W & vbCrLf
                        x0 = x1
                        y0 = y1
                        z0 = zz1
                    Next
                    flg1 = True
                End If
            Next

            'アークで０．０に戻し
            If flg1 = False Then
                ipos = "I" & Format((rr(i) / 2), "#0.0####")
            Else
                ipos = "I" & Format((-rr(i) / 2), "#0.0####")
            End If
            ' The return X word is -x0, where x0 is within rounding of +rr or -rr.
            x1 = 0
            xx = x1 - x0

            W = "G03X" & Format(xx, "#0.0####") & ipos
            rtxt_main.Text += W & vbCrLf
            x0 = x1
            ' Retract to absolute Z2.5, expressed as a difference from the last segment's height.
            z1 = 2.5
            zx = z1 - z0
            W = "G00Z" & Format(zx, "#0.0####")              '2017.10.09 QR方向変更
            rtxt_main.Text += W & vbCrLf
            z0 = z1

        Next
    End Sub

    ''' <summary>
    ''' Incremental form of wg02: same hcnt and hh rule and clockwise arcs, with each X and Z word
    ''' the change from the previous target.
    ''' </summary>
    Private Sub inc_wg02()
        Dim hh As Double
        Dim i, j As Integer
        Dim flg As Boolean
        Dim hcnt As Integer
        hcnt = CInt((-zdp) * 2 / pitch2)
        hh = zdp + (hcnt * pitch2 * 0.5)
        If hh < 0 Then
            hcnt = hcnt + 2
            hh = zdp + (hcnt * pitch2 * 0.5)
        End If

        'INC制御座標
        Dim z0, z1, x0, x1, xx, zx As Double                     '0.0基点

        ' Assumes the tool starts at Z50, like inc_wg03.
        x0 = 0                                  '初期基点２行目開始位置：
        z0 = 50                                 '初期図面座表深さ値
        z1 = 5                                  '変更座標点＝クリアランス
        zx = z1 - z0
        Dim W As String

        '開始データ（毎回出力）
        If Radiodpe.Checked Then                  '座標出力：G90G01Z0.2F2000.
            W = "G91G01Z" & Format(zx, "#0.0####") & "F2000."
        Else                                      '座標出力：G90G01Z0.2F2000
            W = "G91G01Z" & Format(zx, "#0.0####") & "F2000"
        End If

        rtxt_main.Text += W & vbCrLf
        z0 = z1
        For i = (nr - 1) To 0 Step -1

            ' This clearance line restates G01, which the following Z word to hh inherits.
            z1 = 0.3                                    '前位置
            zx = z1 - z0
            '加工開始前クリアランス設定（毎回出力）
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "G01Z" & Format(zx, "#0.0####") & "F300."
            Else                                        '座標出力：Z0.2F300
                W = "G01Z" & Format(zx, "#0.0####") & "F300"
            End If
            rtxt_main.Text += W & vbCrLf                'クリアランスまで送る

            z0 = z1
            ' From 0.3 down or up to hh: hh 0.4 gives Z0.1, hh 0 gives Z-0.3.
            z1 = hh
            zx = z1 - z0
            '加工開始座標
            zpos = "Z" & Format(zx, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = zpos & "F300."
            Else                                        '座標出力：Z0.2F300
                W = zpos & "F300"
            End If

            rtxt_main.Text += W & vbCrLf                '深さまで送る

            z0 = z1
            x1 = rr(i)
            xx = x1 - x0
            'ヘリカル加工
            xpos = "X" & Format(xx, "#0.0####")
            ipos = "I" & Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：G17G02X0.2Y0.2I0.1J0.F2000.
                W = "G17G02" & xpos & ipos & "F" & vf2 & "."
            Else                                        '座標出力：G17G02X0.2Y0.2I0.1J0.F2000
                W = "G17G02" & xpos & ipos & "F" & vf2
            End If

            rtxt_main.Text += W & vbCrLf
            x0 = x1

            'flg=0 0　ｘ座標　フラグ１　ここが違うｘ:(-rr(i))
            flg = False
            ' X words alternate -2*rr and +2*rr as in inc_wg03; Z words are each -pitch/2 because
            ' z1 = hh - j*pitch/2.
            For j = 1 To hcnt
                If flg Then                         '出力座標変化（1回目:１周目Ｘマイナスプラス方向)
                    x1 = rr(i)
                    xx = x1 - x0
                    xpos = "X" & Format(xx, "#0.0####")
                    ipos = "I" & Format(rr(i), "#0.0####")
                    flg = False
                    x0 = x1
                Else                                '出力座標変化（１回目以外:１周目ＸプラスマイナスＹマイナスの両方）
                    x1 = (-rr(i))
                    xx = x1 - x0
                    xpos = "X" & Format(xx, "#0.0####")
                    ipos = "I" & Format((-rr(i)), "#0.0####")
                    flg = True
                    x0 = x1
                End If
                z1 = hh - (pitch2 * 0.5 * j)
                zx = z1 - z0
                zpos = "Z" & Format(zx, "#0.0####")
                W = xpos & zpos & ipos
                rtxt_main.Text += W & vbCrLf
                'もとに戻す
                z0 = z1
            Next
            'アークで０．０に戻し
            If flg = False Then
                ipos = "I" & Format((-rr(i) / 2), "#0.0####")
            Else
                ipos = "I" & Format((rr(i) / 2), "#0.0####")
            End If
            ' Return to the centre with X = -x0, then a G00 Z word of 2.5 minus zdp, for example
            ' 4.6 for zdp -2.1.
            x1 = 0
            xx = x1 - x0
            W = "X" & Format(xx, "#0.0####") & ipos
            rtxt_main.Text += W & vbCrLf
            x0 = x1
            z1 = 2.5
            zx = z1 - z0
            W = "G00Z" & Format(zx, "#0.0####")              '2017.10.09 QR方向変更
            rtxt_main.Text += W & vbCrLf
            z0 = z1

        Next
    End Sub

    ''' <summary>
    ''' Incremental form of wg02_g01: clockwise 10-degree segments descending ka per line from hh,
    ''' each written as the change from the previous point.
    ''' </summary>
    Private Sub inc_wg02_g01()
        Dim i, j, k, l, flg2 As Integer
        Dim W, ypos As String
        Dim flg1 As Boolean

        Dim hcnt As Integer                   '半巻回数
        hcnt = Math.Abs(Math.Round(zdp * 2 / pitch2))
        Dim hh As Double
        ' hh is the start height from which hcnt half turns of pitch/2 come down to zdp; it is
        ' raised by two half turns when rounding would put it below Z0.
        hh = zdp + (hcnt * pitch2 * 0.5)  '平面上の一周前半開始位置（mm）：
        If hh < 0 Then
            hcnt = hcnt + 2
            hh = zdp + (hcnt * pitch2 * 0.5)  '平面上の一周前半開始位置（mm）：
        End If

        'G01角度（度数法）
        Dim ka As Double = pitch2 * 0.5 / (180 / 10)

        'ヘリカル基準座標
        Dim hx0, hxl, hx, hy0, hyl, hy, rx, ry As Double
        'INC制御座標
        Dim x0, y0, z0, x1, y1, z1, xx, yy, zx As Double

        x0 = 0                                  '初期基点２行目開始位置：
        y0 = 0
        ' Same Z50 start assumption as the other incremental generators.
        z0 = 50                                 '初期図面座表深さ値
        z1 = 5                                  '変更座標点＝クリアランス
        zx = z1 - z0

        '開始データ（毎回出力）
        If Radiodpe.Checked Then                  '座標出力：G90G01Z0.2F2000.
            W = "G91G01Z" & Format(zx, "#0.0####") & "F2000."
        Else                                      '座標出力：G90G01Z0.2F2000
            W = "G91G01Z" & Format(zx, "#0.0####") & "F2000"
        End If

        rtxt_main.Text += W & vbCrLf
        z0 = z1
        For i = (nr - 1) To 0 Step -1

            'ヘリカル補正
            hx0 = 0
            hxl = rr(i)
            hx = (-rr(i))
            hy0 = 0
            hyl = rr(i)
            hy = (-rr(i))

            z1 = 0.3                                    '前位置
            zx = z1 - z0

            '加工開始前クリアランス設定（毎回出力）
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "Z" & Format(zx, "#0.0####") & "F300."
            Else                                        '座標出力：Z0.2F300
                W = "Z" & Format(zx, "#0.0####") & "F300"
            End If

            rtxt_main.Text += W & vbCrLf                'クリアランスまで送る
            z0 = z1
            z1 = hh
            zx = z1 - z0
            '加工開始座標
            zpos = "Z" & Format(zx, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：Z0.2F300.
                W = "G01" & zpos & "F300."
            Else                                        '座標出力：Z0.2F300
                W = "G01" & zpos & "F300"
            End If

            rtxt_main.Text += W & vbCrLf                '深さまで送る
            z0 = z1
            x1 = rr(i)                               '初期ヘリカル半径
            xx = x1 - x0

            'ヘリカル加工
            xpos = "X" & Format(xx, "#0.0####")      '初期半径
            ipos = "I" & Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked Then                  '座標出力：G17G02X0.2Y0.2I0.1J0.F2000.
                W = "G17G02" & xpos & ipos & "F" & vf2 & "."
            Else                                        '座標出力：G17G02X0.2Y0.2I0.1J0.F2000
                W = "G17G02" & xpos & ipos & "F" & vf2
            End If

            rtxt_main.Text += W & vbCrLf
            x0 = x1

            '円弧加工座標
            ''① X=0で基準 Y=0より出力
            ''② ①の座標 -SIN(１度)
            ''③ ②の座標 -SIN(2度)
            flg1 = True
            k = 0
            For j = 1 To hcnt
                If flg1 Then
                    'X=r0出力から
                    For l = 1 To 18
                        ' Clockwise from (rr, 0), using the same rotations as wg02_g01 with the
                        ' h-prefixed reference values.
                        If l < 9 Or l = 9 Then
                            'x0,y0が基準
                            rx = hyl * Math.Cos(-10 * l * Math.PI / 180) - hx0 * Math.Sin(-10 * l * Math.PI / 180)
                            ry = hyl * Math.Sin(-10 * l * Math.PI / 180) + hx0 * Math.Cos(-10 * l * Math.PI / 180)
                        Else
                            'xl,ylが基準
                            flg2 = l - 9
                            rx = hy0 * Math.Cos(-10 * flg2 * Math.PI / 180) - hx * Math.Sin(-10 * flg2 * Math.PI / 180)
                            ry = hy0 * Math.Sin(-10 * flg2 * Math.PI / 180) + hx * Math.Cos(-10 * flg2 * Math.PI / 180)
                        End If
                        k += 1
                        ' Absolute target hh - k*ka; since z0 starts at hh, each Z word is -ka.
                        ' Both branches below compute the same X delta, and only the first segment
                        ' adds G01 to leave the lead-in's G02.
                        Dim zz1 As Double = hh - k * ka

                        '２行目
                        If k = 1 Then
                            x1 = rx
                            xx = x1 - x0
                            xpos = "G01X" & Format(xx, "#0.0####")
                        Else
                            x1 = rx
                            xx = x1 - x0
                            xpos = "X" & Format(xx, "#0.0####")
                        End If

                        y1 = ry
                        yy = y1 - y0
                        zx = zz1 - z0
                        ypos = "Y" & Format(yy, "#0.0####")
                        zpos = "Z" & Format(zx, "#0.0####")
                        W = xpos & ypos & zpos
                        rtxt_main.Text += W & vbCrLf
                        x0 = x1
                        y0 = y1
                        z0 = zz1
                    Next
                    flg1 = False
                Else
                    'X=-r0出力から
                    For l = 1 To 18
                        ' Second half: (-rr, 0) turned clockwise to (0, rr), then back down to
                        ' (rr, 0).
                        If l <= 9 Then
                            'xl,ylが基準
                            rx = hy * Math.Cos(-10 * l * Math.PI / 180) - hx0 * Math.Sin(-10 * l * Math.PI / 180)
                            ry = hy * Math.Sin(-10 * l * Math.PI / 180) + hx0 * Math.Cos(-10 * l * Math.PI / 180)
                        Else
                            'x0,y0が基準
                            flg2 = l - 9
                            rx = hy0 * Math.Cos(-10 * flg2 * Math.PI / 180) - hxl * Math.Sin(-10 * flg2 * Math.PI / 180)
                            ry = hy0 * Math.Sin(-10 * flg2 * Math.PI / 180) + hxl * Math.Cos(-10 * flg2 * Math.PI / 180)
                        End If
                        k += 1
                        Dim zz1 As Double = hh - k * ka

                        If k = 1 Then
                            '２行目
                            x1 = rx
                            xx = x1 - x0
                            xpos = "G01X" & Format(xx, "#0.0####")
                        Else
                            x1 = rx
                            xx = x1 - x0
                            xpos = "X" & Format(xx, "#0.0####")
                        End If

                        y1 = ry
                        yy = y1 - y0
                        zx = zz1 - z0
                        ypos = "Y" & Format(yy, "#0.0####")
                        zpos = "Z" & Format(zx, "#0.0####")
                        W = xpos & ypos & zpos
                        rtxt_main.Text += W & vbCrLf
                        x0 = x1
                        y0 = y1
                        z0 = zz1
                    Next
                    flg1 = True
                End If
            Next

            'アークで０．０に戻し
            If flg1 = False Then
                ipos = "I" & Format((rr(i) / 2), "#0.0####")
            Else
                ipos = "I" & Format((-rr(i) / 2), "#0.0####")
            End If
            ' Return arc with X = -x0 and the centre on the side flg1 records, followed by Z2.5
            ' expressed as a difference from zdp.
            x1 = 0
            xx = x1 - x0

            W = "G02X" & Format(xx, "#0.0####") & ipos
            rtxt_main.Text += W & vbCrLf
            x0 = x1
            z1 = 2.5
            zx = z1 - z0
            W = "G00Z" & Format(zx, "#0.0####")              '2017.10.09 QR方向変更
            rtxt_main.Text += W & vbCrLf
            z0 = z1

        Next
    End Sub


    ' NCコード出力
    Private Sub cmd_out_Click(sender As Object, e As EventArgs) Handles cmd_out.Click
        Dim fp As Integer
        ' An empty box means the last cmd_calcu click stopped at one of its checks, since it
        ' clears the box first.
        If rtxt_main.Text = "" Then
            MsgBox("Please calculate first.", vbExclamation, "ERROR")
            Exit Sub
        End If

        ' The dialog opens on the desktop; OpenMode.Output replaces any existing file at the
        ' chosen path.
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop  'デフォルトディレクトリ
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Dim fn As String = SaveFileDialog1.FileName
            ' FreeFile supplies an unused file number; Print adds no newline, and each block in
            ' the text already ends with CR LF. FileClose with no arguments closes every file
            ' opened with FileOpen.
            fp = FreeFile()
            FileOpen(fp, fn, OpenMode.Output, OpenAccess.Default, OpenShare.Default)
            Print(fp, rtxt_main.Text)
            FileClose()

        End If
    End Sub

    '工具タイプを選択する
    'MMTM選択時
    Private Sub Radiotm_CheckedChanged(sender As Object, e As EventArgs) Handles Radiotm.CheckedChanged
        ' CheckedChanged fires on both checking and unchecking, and this handler does not test
        ' Checked, so it refills the lists on either change.
        cmb_mneji.Text = ""         '工具名クリア
        cmb_mneji.Items.Clear()     'コンボボックス工具名クリア
        cmb_hzai.Text = ""          '材質クリア
        dpthchk = False
        ' These texts are the keys load_dat looks up in the first column of MMTM.csv, so they must
        ' equal the CSV entries exactly.
        With cmb_mneji
            .Items.Add("M1")
            .Items.Add("M1.1")
            .Items.Add("M1.2")
            .Items.Add("M1.4")
            .Items.Add("M1.6")
            .Items.Add("M1.7")
            .Items.Add("M1.8")
            .Items.Add("M2")
            .Items.Add("M2.3")
            .Items.Add("M2.5")
            .Items.Add("M2.6")
            .Items.Add("M3")
            .Items.Add("M4")
            .Items.Add("M5")
            .Items.Add("M6")
        End With

        '材質選択
        cmb_hzai.Items.Clear()      'コンボボックス材質クリア
        ' Material texts must equal the strings hyouji compares in its MMTM branch;
        ' cmb_mneji_SelectedIndexChanged rebuilds the same list.
        With cmb_hzai
            .Items.Add("SUS304")
            .Items.Add("S50C")
            .Items.Add("A5052")
            .Items.Add("Ti-6Al-4V")
        End With
    End Sub

    'MMTS選択時
    Private Sub Radiots_CheckedChanged(sender As Object, e As EventArgs) Handles Radiots.CheckedChanged
        ' Same steps as Radiotm_CheckedChanged with the MMTS tool keys; this family's titanium
        ' entry is spelled as hyouji's MMTS branch expects.
        cmb_mneji.Text = ""         '工具名クリア
        cmb_mneji.Items.Clear()     'コンボボックス工具名クリア
        cmb_hzai.Text = ""          '材質クリア
        dpthchk = False
        With cmb_mneji
            .Items.Add("S0.1")
            .Items.Add("S0.2")
            .Items.Add("S0.3")
            .Items.Add("S0.4")
            .Items.Add("S0.5")
            .Items.Add("S0.6")
            .Items.Add("S0.8")
            .Items.Add("S1.0")
            .Items.Add("S1.0 Long Type")
            .Items.Add("S1.2")
            .Items.Add("S1.2 Long Type")
            .Items.Add("S1.4")
            .Items.Add("S1.4 Long Type")
        End With

        '材質選択
        cmb_hzai.Items.Clear()                  'コンボボックス材質クリア
        With cmb_hzai
            .Items.Add("SUS304")
            .Items.Add("S50C")
            .Items.Add("A5052")
            .Items.Add("Titanium")
        End With
        ' Hidden until the next passing depth check.
        cmb_hzai.Visible = False
    End Sub

    'MMTU選択時
    Private Sub Radiotu_CheckedChanged(sender As Object, e As EventArgs) Handles Radiotu.CheckedChanged
        ' Same steps for the MMTU family; the tool texts must equal the first column of MMTU.csv.
        cmb_mneji.Text = ""         '工具名クリア
        cmb_mneji.Items.Clear()     'コンボボックス工具名クリア
        cmb_hzai.Text = ""          '材質クリア
        dpthchk = False
        With cmb_mneji
            .Items.Add("No.0-80UNF")
            .Items.Add("No.1-64UNC")
            .Items.Add("No.1-72UNF")
            .Items.Add("No.2-56UNC")
            .Items.Add("No.2-64UNF")
            .Items.Add("No.3-48UNC")
            .Items.Add("No.3-56UNF")
            .Items.Add("No.4-40UNC")
            .Items.Add("No.4-48UNF")
            .Items.Add("No.5-40UNC")
            .Items.Add("No.5-44UNF")
            .Items.Add("No.6-32UNC")
            .Items.Add("No.6-40UNF")
            .Items.Add("No.8-32UNC")
            .Items.Add("No.8-36UNF")
            .Items.Add("No.10-24UNC")
            .Items.Add("No.10-32UNF")
            .Items.Add("No.12-24UNC")
            .Items.Add("No.12-28UNF")
            .Items.Add("1/4-20UNC")
            .Items.Add("1/4-28UNF")
        End With

        '材質選択
        cmb_hzai.Items.Clear()                  'コンボボックス材質クリア
        With cmb_hzai
            .Items.Add("SUS304")
            .Items.Add("Ti-6Al-4V")
            .Items.Add("Inconel(R)718")
            .Items.Add("A7075")
        End With
        cmb_hzai.Visible = False
    End Sub

    '工具選択（MNJSELECT)
    Private Sub cmb_mneji_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_mneji.SelectedIndexChanged
        ' Any tool change voids the depth check, since dbload rewrites the depth from the new
        ' tool's row.
        dpthchk = False
        If cmb_mneji.SelectedIndex = -1 Then    '選択判定
            MessageBox.Show("Tool is not selected.", "ERROR")
        Else
            '工具選択時に以下を行う工具リスト
            '材質クリア
            cmb_hzai.Text = ""
            ' Reads the new tool's row into dat and resets the pitch and depth boxes.
            dbload()                            '工具データロード
        End If

        ' The list is rebuilt for the checked family and hidden, so a material must be picked
        ' again after Button1; its texts must stay identical to those hyouji matches, and the Else
        ' branch serves MMTU.
        cmb_hzai.Items.Clear()      'コンボボックス材質クリア
        '材質選択
        If Radiotm.Checked = True Then
            With cmb_hzai
                .Items.Add("SUS304")
                .Items.Add("S50C")
                .Items.Add("A5052")
                .Items.Add("Ti-6Al-4V")
            End With
        ElseIf Radiots.Checked = True Then
            With cmb_hzai
                .Items.Add("SUS304")
                .Items.Add("S50C")
                .Items.Add("A5052")
                .Items.Add("Titanium")
            End With
        Else
            With cmb_hzai
                .Items.Add("SUS304")
                .Items.Add("Ti-6Al-4V")
                .Items.Add("Inconel(R)718")
                .Items.Add("A7075")
            End With
        End If
        cmb_hzai.Visible = False
    End Sub

    '材質選択
    Private Sub cmb_hzai_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_hzai.SelectedIndexChanged

        ' Guards run in order (tool chosen, depth checked, material chosen), and only then are the
        ' cutting values filled.
        If cmb_mneji.SelectedIndex = -1 Then
            MessageBox.Show("Tool is not selected.", "ERROR")
            cmb_mneji.Focus()
            cmb_hzai.Items.Clear()
            Exit Sub
        End If

        '深さチェックがなされているか
        If dpthchk = False Then
            MessageBox.Show("No depth check is performed.", "ERROR")
            Button1.Focus()
            Exit Sub
        End If

        '材料選択判定
        If cmb_hzai.SelectedIndex = -1 Then
            MessageBox.Show("Material is not selected.", "ERROR")
            Exit Sub
        End If

        ' hyouji fills speed, feed, pass count, step and cut direction for this material from dat.
        hzai = cmb_hzai.Text
        hyouji(hzai)
    End Sub

    'データロードサブルーチン
    Private Sub dbload()
        '工具データを読み込む
        fnm = ""
        ' The checked family radio chooses the CSV file.
        If Radiotm.Checked = True Then
            fnm = "MMTM.csv"
        ElseIf Radiots.Checked = True Then
            fnm = "MMTS.csv"
        ElseIf Radiotu.Checked = True Then
            fnm = "MMTU.csv"
        End If
        ' The combo text is the lookup key, so the tool name shown must equal the CSV's first
        ' field.
        tnm = cmb_mneji.Text
        load_dat(fnm, tnm)

        '工具タイプ、工具サイズ、刃長、刃幅、首下長を表示
        If fnm = "MMTU.csv" Then        'Unify Screw用処理
            ' MMTU rows show dat(0) as the label and the other families dat(1); dat(2) and dat(22)
            ' follow in both.
            txt_tool.Text = dat(0) & " φ" & dat(2) & "×" & dat(22)
        Else                            'M型処理
            txt_tool.Text = dat(1) & " φ" & dat(2) & "×" & dat(22)
        End If

        hzai = cmb_hzai.Text
        ' Pitch and default depth come straight from the row; the default depth is -dat(22), the
        ' deepest value Button1 accepts. Setting txt_hukasa clears dpthchk and hides cmb_hzai
        ' through txt_hukasa_TextChanged.
        txt_pich1.Text = dat(5)     'ピッチ

        txt_hukasa.Text = "-" & dat(22)  '刃長

    End Sub

    '材質データロード
    Private Sub load_dat(ff As String, tm As String)

        'カレントディレクトリ
        My.Application.Info.DirectoryPath.ToString()
        ' The path is the DAT folder under the directory captured in Form1_Load, so files resolve
        ' against the working directory at start-up.
        Dim at As String = cDir & "\DAT\" & ff

        Dim k As Integer = 0 'カウンタ
        ' A missing file makes the StreamReader constructor throw FileNotFoundException.
        Dim sr As New StreamReader(at, System.Text.Encoding.Default)

        Do While sr.EndOfStream = False
            ' Plain comma split with no quoting, so a field cannot contain a comma; the first row
            ' whose first field equals tm exactly is used.
            Dim items() As String = sr.ReadLine.Split(","c)

            If items(0) = tm Then
                k = 0
                ' Copies fields 0 to 22, so a matching row with fewer than 23 fields throws
                ' IndexOutOfRangeException; if no row matches, dat keeps the previous tool's
                ' values.
                Do While (k < 23)

                    dat(k) = items(k)
                    k += 1
                Loop
                Exit Do
            End If

        Loop
        sr.Close()

    End Sub

    '材料による表示
    Private Sub hyouji(zai As String)
        '2017.05.04処理やり直し
        Dim j As Integer
        ' Maps the material text to a group index 0 to 3 within the checked family; j starts at 0,
        ' so an unmatched name falls back to group 0.
        If Radiots.Checked And zai = "SUS304" Then          '材質データ設定（半角数字)
            j = 0
        End If
        If Radiots.Checked And zai = "S50C" Then
            j = 1
        End If
        If Radiots.Checked And zai = "A5052" Then
            j = 2
        End If
        If Radiots.Checked And zai = "Titanium" Then
            j = 3
        End If

        '2017.05.15処理やり直し
        If Radiotm.Checked And zai = "SUS304" Then          '材質データ設定（半角数字)
            j = 0
        End If
        If Radiotm.Checked And zai = "S50C" Then
            j = 1
        End If
        If Radiotm.Checked And zai = "A5052" Then
            j = 2
        End If
        If Radiotm.Checked And zai = "Ti-6Al-4V" Then
            j = 3
        End If

        '2017.05.31処理やり直し
        If Radiotu.Checked And zai = "SUS304" Then          '材質データ設定（半角数字)
            j = 0
        End If
        If Radiotu.Checked And zai = "Ti-6Al-4V" Then
            j = 1
        End If
        If Radiotu.Checked And zai = "Inconel(R)718" Then
            j = 2
        End If
        If Radiotu.Checked And zai = "A7075" Then
            j = 3
        End If

        ' Group j reads speed dat(9+3j) and feed dat(10+3j) into both fields of their pairs, and
        ' cul_fez gets 11+3j and reads the two slots before it; j = 2 uses dat(15), dat(16) and
        ' cul_fez(17).
        Select Case (j)
            Case 0                              'SUS304
                txt_rpm1.Text = dat(9)          '回転数
                txt_rpm2.Text = dat(9)          '回転数
                txt_vf1.Text = dat(10)          '送り速度
                txt_vf2.Text = dat(10)          '送り速度

                cul_fez(11)                     '送り速度/個
                txt_fz2.Text = txt_fz.Text      '同じ値をセット
            Case 1
                txt_rpm1.Text = dat(12)         '回転数
                txt_rpm2.Text = dat(12)         '回転数
                txt_vf1.Text = dat(13)          '送り速度
                txt_vf2.Text = dat(13)          '送り速度
                cul_fez(14)                     '送り速度/個
                txt_fz2.Text = txt_fz.Text      '同じ値をセット
            Case 2
                txt_rpm1.Text = dat(15)         '回転数
                txt_rpm2.Text = dat(15)         '回転数
                txt_vf1.Text = dat(16)          '送り速度
                txt_vf2.Text = dat(16)          '送り速度
                cul_fez(17)                     '送り速度/個
                txt_fz2.Text = txt_fz.Text      '同じ値をセット
            Case 3
                txt_rpm1.Text = dat(18)         '回転数
                txt_rpm2.Text = dat(18)         '回転数
                txt_vf1.Text = dat(19)          '送り速度
                txt_vf2.Text = dat(19)          '送り速度
                cul_fez(20)                     '送り速度/個
                txt_fz2.Text = txt_fz.Text      '同じ値をセット
        End Select
        ' Pass count from dat(7); Integer.Parse throws if the CSV holds a non-integer there.
        txt_kaisu1.Text = dat(7)                '加工回数
        txt_kaisu2.Text = dat(7)                '加工回数
        nr = Integer.Parse(txt_kaisu2.Text)
        ' The integer 0 becomes the text "0", so compensation starts at zero and r0 equals dat(6)
        ' in cmd_calcu.
        txt_hrh.Text = 0                        'ヘリカル補正分、０設定
        txt_hcatch.Text = dat(21)               '首下長
        ' dat(8) is compared as a number: 0 selects down cut, anything else up cut.
        If dat(8) = 0 Then                      '送り速度判定
            Radiodcut.Checked = True
        Else
            Radioucut.Checked = True
        End If

        Dim x, y, z, w As Double
        x = Double.Parse(dat(6))                '工具径
        y = Double.Parse(dat(21))               '首下長
        z = Double.Parse(dat(2))                '刃径
        w = Double.Parse(txt_hrh.Text)          'ヘリカル補正
        ' Example: dat(6) 1.2, dat(21) 2.0, dat(2) 1.6 and compensation 0 give ae = 1.2 - 0.2 =
        ' 1.0; with four passes aez is 0.25, and cmd_calcu then builds rr = 1.2, 0.95, 0.7, 0.45.
        ae = x + w - (y - z) * 0.5              '初期切り込み量(今回変動しない）

        '算出値
        aez = ae / nr                           '１回目送り量
        ' nr comes from dat(7); a 0 there gives an infinite Double step rather than an exception.
        txt_ae.Text = aez.ToString("#0.#####")  '１回目切り込み量
        txt_ae2.Text = aez.ToString("#0.#####") '２回目切り込み量

    End Sub

    '送り速度/個算出
    Private Sub cul_fez(nz As Integer)
        ' Feed per tooth = feed / speed / flutes, using the two slots just before nz and the flute
        ' count in dat(3): 120 / 10000 / 3 gives 0.004.
        Dim fex, fz As Double
        Dim b3 As Double = Double.Parse(dat(nz - 2))    '回転数
        Dim b4 As Double = Double.Parse(dat(nz - 1))    '送り速度
        fex = Double.Parse(dat(3))                      'フルートとしての刃数
        fz = b4 / b3 / fex
        txt_fz.Text = fz.ToString("#0.#####")
    End Sub

    'スタート部出力記述
    Private Sub st_line(zz As Double)

        ' Writes the ten-line main header: tape start, program number, a comment with family, tool
        ' key, pitch, depth, cut direction and date, then mode resets, spindle start and a move to
        ' X0 Y0 Z50 with length compensation H01.
        Dim buf As String
        Const MAXLINE = 10
        Dim i, j As Integer

        Dim Sline(MAXLINE) As String
        Dim gg As String

        'MMTxx.DAT USE
        If Radiots.Checked Then
            buf = "(MMTS."
        ElseIf Radiotm.Checked Then
            buf = "(MMTM."
        Else
            buf = "(MMTU."
        End If
        ' The depth uses the "#.##0" format: -2.1 gives -2.100, and -0.5 gives -.500 with no
        ' leading zero.
        buf = buf & dat(0) & "XP" & dat(5) & "Z"
        buf = buf & zz.ToString("#.##0")

        '2017.04.19　カット方向
        If Radiodcut.Checked Then
            gg = "DOWN"
        Else
            gg = "UP"
        End If

        '加工日の追加
        buf = buf & "," & gg & "," & Today.ToString
        i = buf.Length
        Sline(0) = "%"                                            'NCデータ　ヘッダ　：　３６０度プラス１回分加工
        Sline(1) = "O0001"
        ' The last eight characters of the assembled comment are dropped before the closing
        ' parenthesis; Today carries a midnight time part, and what the cut removes depends on the
        ' current culture's date format.
        Sline(2) = buf.Substring(0, i - 8) & ")"

        '2017.05.04追加
        Sline(3) = "G17G40G49G80"

        ' G17G40G49G80 before this selects the XY plane and cancels cutter compensation, length
        ' compensation and canned cycles; G91G28Z0. sends Z to the reference point through the
        ' current position.
        Sline(4) = "G91G28Z0."
        Sline(5) = "G05P10000"
        ' Spindle speed is taken from txt_rpm2 as typed, with M03 starting the spindle clockwise.
        Sline(6) = "S" & txt_rpm2.Text & "M03"
        Sline(7) = "G90G54"
        Sline(8) = "G00X0.Y0."
        If Radiodpe.Checked Then                  '座標出力：G01G43Z150.H01F2000.
            ' Ends at Z50 under G43 H01; the incremental generators compute their first Z word
            ' from that height.
            Sline(9) = "G01G43Z50." & "H01" & "F2000."
        Else
            Sline(9) = "G01G43Z50." & "H01" & "F2000"
        End If

        ' Sline has 11 slots (0 to MAXLINE), and only 0 to 9 are written.
        For j = 0 To MAXLINE - 1
            rtxt_main.Text += Sline(j) & vbCrLf
        Next

    End Sub

    'サブ用スタート部出力記述
    Private Sub st_sub_line(zz As Double)
        ' Subprogram header built like st_line's first three lines; spindle start, offsets and the
        ' Z50 approach are left to the calling program.
        Dim buf As String
        Const MAXLINE = 10
        Dim i, j As Integer

        Dim Sline(MAXLINE) As String
        Dim gg As String

        If Radiots.Checked Then
            buf = "(MMTS."
        ElseIf Radiotm.Checked Then
            buf = "(MMTM."
        Else
            buf = "(MMTU."
        End If

        buf = buf & dat(0) & "XP" & dat(5) & "Z"
        buf = buf & zz.ToString("#.##0")
        '2017.04.19　カット方向
        If Radiodcut.Checked Then
            gg = "DOWN"
        Else
            gg = "UP"
        End If


        '加工日の追加
        buf = buf & "," & gg & "," & Today.ToString
        i = buf.Length
        Sline(0) = "%"                                            'NCデータ　ヘッダ　：　３６０度プラス１回分加工
        Sline(1) = "O0001"
        Sline(2) = buf.Substring(0, i - 8) & ")"

        ' Only Sline 0 to 2 are filled, so only they are written.
        For j = 0 To 2
            rtxt_main.Text += Sline(j) & vbCrLf
        Next

    End Sub

    'End of data
    Private Sub en_line()
        Dim W As String

        ' Main footer: rapid up to absolute Z50 and back over X0 Y0, cancel length compensation,
        ' stop the spindle, send Z to the reference point, then M30 and the tape end mark. The G90
        ' here also leaves the G91 mode of the incremental generators.
        W = "G90G00Z50."
        rtxt_main.Text += W & vbCrLf
        W = "X0.Y0."
        rtxt_main.Text += W & vbCrLf
        W = "G05P0"
        rtxt_main.Text += W & vbCrLf
        W = "G49"
        rtxt_main.Text += W & vbCrLf
        W = "M05"
        rtxt_main.Text += W & vbCrLf
        W = "G91G28Z0."
        rtxt_main.Text += W & vbCrLf
        W = "M30"
        rtxt_main.Text += W & vbCrLf
        W = "%"
        rtxt_main.Text += W & vbCrLf
    End Sub

    'サブ　End of data
    Private Sub en_sub_line()
        Dim W As String
        ' Subprogram footer: M99 returns to the caller, with no retract or mode reset written.
        W = "M99"
        rtxt_main.Text += W & vbCrLf
        W = "%"
        rtxt_main.Text += W & vbCrLf
    End Sub

    'REC
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Confirms the edited values: reculf is set first, and the boxes written below, txt_fz2
        ' and txt_ae2, have no handler that clears it.
        reculf = True

        '送り速度/個
        If txt_rpm2.TextLength > 0 Then
            ' Feed per tooth from the edited speed and feed, as in cul_fez; an empty txt_vf2 or
            ' any non-numeric value throws.
            Dim x As Double = Double.Parse(txt_rpm2.Text)               '回転数
            Dim v As Double = Double.Parse(txt_vf2.Text)                '送り速度
            Dim fex As Double = Double.Parse(dat(3))                    'フルートとしての刃数
            Dim fz As Double = v / x / fex                              '送り速度/個
            txt_fz2.Text = fz.ToString("#0.#####")
        Else
            txt_rpm2.Focus()
        End If

        Dim a, b, c, d As Double
        a = Double.Parse(dat(6))                '工具径
        b = Double.Parse(dat(21))               '首下長
        c = Double.Parse(dat(2))                '刃径
        d = Double.Parse(txt_hrh.Text)          'ヘリカル補正

        ' Recomputed with the current compensation: 0.1 on the earlier example gives ae = 1.1 and
        ' 0.275 per pass over 4 passes, while r0 grows to 1.3, so the innermost radius becomes 1.3
        ' - 3*0.275 = 0.475.
        ae = a + d - (b - c) * 0.5              '初期切り込み量(今回変動しない）
        If txt_kaisu2.TextLength > 0 Then      '加工回数
            ' nr is updated here too, and cmd_calcu parses txt_kaisu2 again anyway.
            nr = Integer.Parse(txt_kaisu2.Text)
            aez = ae / nr                       '１回目送り量
            txt_ae2.Text = aez.ToString("#0.#####")
        Else
            txt_ae2.Focus()
        End If

    End Sub

    'Check Depth
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        ' Accepted depths run from -dat(22) up to -pitch inclusive: pitch 0.5 and length 3.0 allow
        ' -3.0 to -0.5. Double.Parse throws on a non-numeric depth.
        Dim g As Double = (-1 * Double.Parse(dat(5)))                           'ピッチ制約
        zdp = Double.Parse(txt_hukasa.Text)                                     '選択加工深さ

        '深さは工具長以上はエラー
        If zdp < (-1 * Double.Parse(dat(22))) Then
            MessageBox.Show("The machining depth exceeds the maximum depth of the tool effective length.", "ERROR")
            dpthchk = False                                                     '深さチェック済みをFALSE
            Exit Sub
        End If

        '加工深さが１ピッチ未満はエラー
        If zdp > g Then
            MessageBox.Show("The machining depth should be at least one pitch.", "ERROR")
            dpthchk = False                                                     '深さチェック済みをFALSE
            Exit Sub
        End If

        '深さチェックがOKの場合、材料選択を行うのでcmb_hzaiを表示する
        dpthchk = True                                                          '深さチェック済みをTRUE
        ' Only a passing check shows the material list, and only a material choice then fills the
        ' cutting data.
        cmb_hzai.Visible = True
    End Sub

    '利用規約Open
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Form2_Terms_of_service.WindowState = System.Windows.Forms.FormWindowState.Normal     '利用規約の表示
        Form2_Terms_of_service.Visible = True                                                '利用規約の表示
    End Sub

    '利用規約OPEN
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button_to_Terms_of_service.Click
        ' Shows the default instance that cmd_fin_Click closes.
        Form2_Terms_of_service.Show()
    End Sub

    '深さ設定値の変更
    Private Sub txt_hukasa_TextChanged(sender As Object, e As EventArgs) Handles txt_hukasa.TextChanged
        ' Any depth edit, dbload's included, voids the check, and hiding cmb_hzai makes cmd_calcu
        ' refuse to run until Button1 passes again.
        dpthchk = False
        cmb_hzai.Visible = False
    End Sub

    '以下、REC数値入力変更した場合
    '回転数
    Private Sub txt_rpm2_TextChanged(sender As Object, e As EventArgs) Handles txt_rpm2.TextChanged
        reculf = False
    End Sub

    '送り速度
    Private Sub txt_vf2_TextChanged(sender As Object, e As EventArgs) Handles txt_vf2.TextChanged
        reculf = False
    End Sub

    '加工回数
    Private Sub txt_kaisu2_TextChanged(sender As Object, e As EventArgs) Handles txt_kaisu2.TextChanged
        reculf = False
    End Sub

    'ヘリカルRの補正
    Private Sub txt_hrh_TextChanged(sender As Object, e As EventArgs) Handles txt_hrh.TextChanged
        reculf = False
    End Sub

End Class
