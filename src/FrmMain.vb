Imports System.Math


Public Class FrmMain
'================================================================================
'変数宣言
'================================================================================
    Dim Btn_gm() As Button                              'ボタン
    ''' <summary>
    ''' The buttons shown, in left-to-right order; Set_Control reads entry 0 for height and default
    ''' focus, so it must hold at least one button.
    ''' </summary>
    Dim Btn_dsp() As Button                             '表示ボタン

    ''' <summary>
    ''' Position in Btn_dsp, not in Btn_gm, of the button focused on load; for YesNoCancel, 1
    ''' focuses No. An unset field is 0, and out-of-range values fall back to entry 0.
    ''' </summary>
    Public Index As Integer

'================================================================================
'関数名  ：Set_Btn_Contrl
'機能    ：ボタン・アイコン・メッセージ・タイトルの設定
'返り値  ：なし
'引数    ：BStyle ボタン種別、IconStyle アイコン種別、MsgMoji メッセージ、MsgTitl タイトル
'================================================================================
    Sub Set_Btn_Contrl(ByVal BStyle As MsgBoxStyle, ByVal IconStyle As MsgBoxStyle, ByVal MsgMoji As Object, ByVal MsgTitl As String)
        ReDim Btn_gm(7)
        Btn_gm(0) = Btn_gm000
        Btn_gm(1) = Btn_gm001
        Btn_gm(2) = Btn_gm002
        Btn_gm(3) = Btn_gm003
        Btn_gm(4) = Btn_gm004
        Btn_gm(5) = Btn_gm005
        Btn_gm(6) = Btn_gm006
        Btn_gm(7) = Btn_gm007

        ' All eight are hidden first so that the Select below controls exactly which buttons
        ' reappear.
        For i As Integer = 0 To Btn_gm.Length - 1
            Btn_gm(i).Visible = False
        Next

        ' The bitmap takes the picture box's current size; Set_Control later forces the box to 40
        ' by 40.
        Dim Bp As New Bitmap(Pic_gm00.Width, Pic_gm00.Height)           'Bitmapクラスを作成
        Dim Gr As Graphics = Graphics.FromImage(Bp)                         'Bitmapの作成元のGraphicsオブジェクト
        Pic_gm00.Visible = True

        Select Case IconStyle
            Case MsgBoxStyle.Critical
                Gr.DrawIcon(SystemIcons.Error, 0, 0)
            Case MsgBoxStyle.Exclamation
                Gr.DrawIcon(SystemIcons.Exclamation, 0, 0)
            Case MsgBoxStyle.Information
                Gr.DrawIcon(SystemIcons.Asterisk, 0, 0)
            Case MsgBoxStyle.Question
                Gr.DrawIcon(SystemIcons.Question, 0, 0)
            ' Any other value, including icon flags combined with other bits, hides the picture
            ' box, so Set_Control sizes the height from the label alone.
            Case Else
                Gr.DrawIcon(SystemIcons.WinLogo, 0, 0)
                Pic_gm00.Visible = False
        End Select
        Gr.Dispose()

        Pic_gm00.Image = Bp
        Me.Text = MsgTitl
        Lbl_gm.Text = MsgMoji

        ' Wraps long text: a 1700-wide label gives Kai = Ceiling(2.125) = 3, so with a 9-point
        ' font the height becomes 9 * 4/3 * 4 = 48, one row per 800 pixels plus a spare row.
        If Lbl_gm.Width > 800 Then
            Dim Kai As Integer
            Kai = Ceiling(Lbl_gm.Width / 800)
            Lbl_gm.AutoSize = False
            Lbl_gm.Width = 800
            Lbl_gm.Height = Lbl_gm.Font.Size * (4 / 3) * (Kai + 1)
        End If

        ' CpCont is the next free slot in Btn_dsp. The first ReDim Preserve, at size 1, also drops
        ' entries from an earlier call, so Btn_dsp ends with exactly the buttons shown.
        Dim CpCont As Integer = 0
        Dim Btn_no As Integer
        ' BStyle is compared as a whole value, so it must carry only the button part of a
        ' MsgBoxStyle; a value mixed with icon flags falls to Case Else and shows OK only.
        Select Case BStyle
            Case MsgBoxStyle.OkOnly
                Btn_no = 0
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
            Case MsgBoxStyle.OkCancel
                Btn_no = 0
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
                CpCont += 1

                Btn_no = 1
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
            Case MsgBoxStyle.YesNo
                Btn_no = 2
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
                CpCont += 1

                Btn_no = 3
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
            ' Order in Btn_dsp is display order: Yes, No, Cancel, taken from Btn_gm 2, 3 and 1.
            Case MsgBoxStyle.YesNoCancel
                Btn_no = 2
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
                CpCont += 1

                Btn_no = 3
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
                CpCont += 1

                Btn_no = 1
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
            Case MsgBoxStyle.RetryCancel
                Btn_no = 5
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
                CpCont += 1

                Btn_no = 1
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
            ' Abort, Retry and Ignore come from 4, 5 and 6; no case places Btn_gm007.
            Case MsgBoxStyle.AbortRetryIgnore
                Btn_no = 4
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
                CpCont += 1

                Btn_no = 5
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
                CpCont += 1

                Btn_no = 6
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
            Case Else
                Btn_no = 0
                ReDim Preserve Btn_dsp(CpCont)
                Btn_dsp(CpCont) = Btn_gm(Btn_no)
                Btn_gm(Btn_no).Visible = True
        End Select

    End Sub


'================================================================================
'関数名  ：Set_Control
'機能    ：画面の表示準備
'返り値  ：なし
'引数    ：なし
'================================================================================
    Private Sub Set_Control()
        Dim Wd_max As Single
        Dim Ht_max As Single
        Dim Wids(1) As Single
        Dim Hights(1) As Single

        Pic_gm00.Width = 40
        Pic_gm00.Height = 40

        Lbl_gm.Left = Pic_gm00.Left + Pic_gm00.Width + 10

        If Pic_gm00.Visible = False Then
            ' Both branches reduce to Lbl_gm.Left + Lbl_gm.Width + 50; with Pic_gm00.Left 10 and a
            ' 300-wide label that is 60 + 300 + 50 = 410.
            Wids(0) = (Lbl_gm.Width + Lbl_gm.Left) + 50
        Else
            Wids(0) = (Pic_gm00.Width + Pic_gm00.Left) + Lbl_gm.Width + (Lbl_gm.Left - (Pic_gm00.Width + Pic_gm00.Left)) + 50
        End If

        ' Button row: a 50 margin plus each visible button's width and a 5 gap; two 75-wide
        ' buttons give 50 + 80 + 80 = 210, so a 410 text row decides the width.
        Wids(1) = 50

        For i As Integer = 0 To Btn_dsp.Length - 1
            If Btn_dsp(i).Visible Then
                Wids(1) += Btn_dsp(i).Width
                Wids(1) += 5
            End If
        Next

        If Wids(0) > Wids(1) Then
            Wd_max = Wids(0)
        Else
            Wd_max = Wids(1)
        End If

        Hights(0) = Pic_gm00.Height
        Hights(1) = Lbl_gm.Height

        ' Height is one button row plus 100 of margin, plus the taller of icon and label, or the
        ' label alone when no icon is shown.
        Ht_max = (Btn_dsp(0).Height + 100)

        If Pic_gm00.Visible = False Then
            Ht_max += Hights(1)
        Else
            If Hights(0) > Hights(1) Then
                Ht_max += Hights(0)
            Else
                Ht_max += Hights(1)
            End If
        End If

        Me.Width = Wd_max
        Me.Height = Ht_max

        ' The outer size set above includes the window frame, so placement works from
        ' DisplayRectangle: a right edge 10 in, and a button top leaving 10 below the row.
        Wd_max = Me.DisplayRectangle.Width - 10
        Ht_max = Me.DisplayRectangle.Height - (Btn_dsp(0).Height + 10)

        ' Places buttons right to left: with a 400 display width and 75-wide buttons, the last
        ' spans 315 to 390 and the one before it 235 to 310.
        For i As Integer = Btn_dsp.Length - 1 To 0 Step -1
            If Btn_dsp(i).Visible = True Then
                Btn_dsp(i).Top = Ht_max
                Btn_dsp(i).Left = Wd_max - Btn_dsp(i).Width
                Wd_max -= Btn_dsp(i).Width + 5
            End If
        Next

        If Index >= 0 And Index < Btn_dsp.Length Then
            Me.ActiveControl = Btn_dsp(Index)
        Else
            Me.ActiveControl = Btn_dsp(0)
        End If


        ' Runs after sizing so that centering uses the final width and height.
        CenterToParent()
    End Sub

'================================================================================
'関数名  ：FrmMain_Load
'機能    ：フォームロード（コンストラクタの代わり）
'返り値  ：なし
'引数    ：なし
'================================================================================
    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set_Control reads Btn_dsp, so a form loaded before Set_Btn_Contrl fails with a
        ' NullReferenceException on Btn_dsp.Length.
        Set_Control()                                   '表示準備
    End Sub

'================================================================================
'関数名  ：Btn_OK000_Click
'機能    ：OKボタン
'返り値  ：なし
'引数    ：なし
'================================================================================
    Private Sub Btn_OK000_Click(sender As Object, e As EventArgs) Handles Btn_gm000.Click
        ' The answer goes to the module field res, not to the form's DialogResult, so the caller
        ' reads res after the form closes.
        res = MsgBoxResult.Ok
        Me.Close()
    End Sub

'================================================================================
'関数名  ：Btn_gm001_Click
'機能    ：キャンセルボタン
'返り値  ：なし
'引数    ：なし
'================================================================================
    Private Sub Btn_gm001_Click(sender As Object, e As EventArgs) Handles Btn_gm001.Click
        ' Cancel appears under OkCancel, YesNoCancel and RetryCancel.
        res = MsgBoxResult.Cancel
        Me.Close()
    End Sub

'================================================================================
'関数名  ：Btn_gm002_Click
'機能    ：はいボタン
'返り値  ：なし
'引数    ：なし
'================================================================================
    Private Sub Btn_gm002_Click(sender As Object, e As EventArgs) Handles Btn_gm002.Click
        ' Shown only for YesNo and YesNoCancel.
        res = MsgBoxResult.Yes
        Me.Close()
    End Sub

'================================================================================
'関数名  ：Btn_gm003_Click
'機能    ：いいえボタン
'返り値  ：なし
'引数    ：なし
'================================================================================
    Private Sub Btn_gm003_Click(sender As Object, e As EventArgs) Handles Btn_gm003.Click
        res = MsgBoxResult.No
        Me.Close()
    End Sub

'================================================================================
'関数名  ：Btn_gm004_Click
'機能    ：中止ボタン
'返り値  ：なし
'引数    ：なし
'================================================================================
    Private Sub Btn_gm004_Click(sender As Object, e As EventArgs) Handles Btn_gm004.Click
        ' Shown only under AbortRetryIgnore, the one style that places Btn_gm004.
        res = MsgBoxResult.Abort
        Me.Close()
    End Sub

'================================================================================
'関数名  ：Btn_gm005_Click
'機能    ：再試行ボタン
'返り値  ：なし
'引数    ：なし
'================================================================================
    Private Sub Btn_gm005_Click(sender As Object, e As EventArgs) Handles Btn_gm005.Click
        ' Retry appears under RetryCancel and AbortRetryIgnore.
        res = MsgBoxResult.Retry
        Me.Close()
    End Sub

'================================================================================
'関数名  ：Btn_gm006_Click
'機能    ：無視ボタン
'返り値  ：なし
'引数    ：なし
'================================================================================
    Private Sub Btn_gm006_Click(sender As Object, e As EventArgs) Handles Btn_gm006.Click
        ' Shown only under AbortRetryIgnore, as its last button.
        res = MsgBoxResult.Ignore
        Me.Close()
    End Sub

'================================================================================
'関数名  ：Btn_gm007_Click
'機能    ：ヘルプボタン（処理なし）
'返り値  ：なし
'引数    ：なし
'================================================================================
    Private Sub Btn_gm007_Click(sender As Object, e As EventArgs) Handles Btn_gm007.Click

    End Sub
End Class
