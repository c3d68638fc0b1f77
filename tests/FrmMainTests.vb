''' <summary>
''' xUnit tests for FrmMain, a message-box style form. Each test builds the form through Open and
''' reads its controls back, with Row giving the visible buttons in screen order for layout and
''' click checks. The tests cover button labels and spacing, icon pixels against system icons,
''' message and title text, window width, wrapping of long messages, initial focus by Index, and
''' that a click writes the answer to the shared res and hides the form.
''' </summary>
Public Class FrmMainTests

    ''' <summary>
    ''' Expected icon for each of the four icon styles; a style that is not a key here must leave
    ''' the picture box hidden.
    ''' </summary>
    Private Shared ReadOnly Icons As New Dictionary(Of MsgBoxStyle, Icon) From {
        {MsgBoxStyle.Critical, SystemIcons.Error},
        {MsgBoxStyle.Exclamation, SystemIcons.Exclamation},
        {MsgBoxStyle.Information, SystemIcons.Asterisk},
        {MsgBoxStyle.Question, SystemIcons.Question}}

    ' Does the caller's part: Set_Btn_Contrl, Index, then Show, whose Load lays the form out.
    Private Shared Function Open(BStyle As MsgBoxStyle, IconStyle As MsgBoxStyle, Optional MsgMoji As String = "Message", Optional Index As Integer = 0) As FrmMain
        Dim frm As New FrmMain
        frm.Set_Btn_Contrl(BStyle, IconStyle, MsgMoji, "Title")
        frm.Index = Index
        frm.Show()
        Return frm
    End Function

    ' The shown buttons, left to right.
    Private Shared Function Row(frm As FrmMain) As List(Of Button)
        ' Hidden buttons are dropped so only the ones the style shows count, and sorting by Left
        ' gives display order whatever the order of the control collection.
        Return frm.Controls.OfType(Of Button)().Where(Function(b) b.Visible).OrderBy(Function(b) b.Left).ToList()
    End Function

    ''' <summary>
    ''' Pixels are read column by column, so two lists match only when both bitmaps have the same
    ''' size.
    ''' </summary>
    Private Shared Function Pixels(Bp As Bitmap) As List(Of Integer)
        Dim All As New List(Of Integer)
        For x As Integer = 0 To Bp.Width - 1
            For y As Integer = 0 To Bp.Height - 1
                All.Add(Bp.GetPixel(x, y).ToArgb())
            Next
        Next
        Return All
    End Function

    ''' <summary>
    ''' The combined value YesNo Or Question is not one of the plain button styles and is expected
    ''' to give a lone OK button, as OkOnly does.
    ''' </summary>
    <Theory>
    <InlineData(MsgBoxStyle.OkOnly, "OK")>
    <InlineData(MsgBoxStyle.OkCancel, "OK,キャンセル")>
    <InlineData(MsgBoxStyle.YesNo, "はい,いいえ")>
    <InlineData(MsgBoxStyle.YesNoCancel, "はい,いいえ,キャンセル")>
    <InlineData(MsgBoxStyle.RetryCancel, "再試行,キャンセル")>
    <InlineData(MsgBoxStyle.AbortRetryIgnore, "中止,再試行,無視")>
    <InlineData(MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "OK")>
    Sub Style_shows_its_buttons_in_one_row_at_the_bottom_right(BStyle As MsgBoxStyle, Labels As String)
        Using frm = Open(BStyle, MsgBoxStyle.OkOnly)
            Dim Btns = Row(frm)
            Assert.Equal(Labels.Split(","c), Btns.Select(Function(b) b.Text))
            ' Layout rule: a 10 px margin at the right and bottom and a 5 px gap between
            ' neighbouring buttons.
            Assert.Equal(frm.ClientSize.Width - 10, Btns.Last.Right)
            For i As Integer = 1 To Btns.Count - 1
                Assert.Equal(Btns(i - 1).Right + 5, Btns(i).Left)
            Next
            Assert.All(Btns, Sub(b) Assert.Equal(frm.ClientSize.Height - 10, b.Bottom))
        End Using
    End Sub

    <Theory>
    <InlineData(MsgBoxStyle.Critical)>
    <InlineData(MsgBoxStyle.Exclamation)>
    <InlineData(MsgBoxStyle.Information)>
    <InlineData(MsgBoxStyle.Question)>
    <InlineData(MsgBoxStyle.Question Or MsgBoxStyle.YesNo)>
    Sub Icon_style_shows_its_system_icon_and_any_other_value_hides_it(IconStyle As MsgBoxStyle)
        Using frm = Open(MsgBoxStyle.OkOnly, IconStyle)
            Dim Pic = CType(frm.Controls("Pic_gm00"), PictureBox)
            ' The combined Question Or YesNo value is no key in Icons, so the picture box must be
            ' hidden.
            Assert.Equal(Icons.ContainsKey(IconStyle), Pic.Visible)
            If Pic.Visible Then
                ' The bitmap is sized like the shown image, so the pixel lists line up position by
                ' position.
                Dim Expected As New Bitmap(Pic.Image.Width, Pic.Image.Height)
                Using Gr = Graphics.FromImage(Expected)
                    Gr.DrawIcon(Icons(IconStyle), 0, 0)
                End Using
                Assert.Equal(Pixels(Expected), Pixels(CType(Pic.Image, Bitmap)))
            End If
        End Using
    End Sub

    <Fact>
    Sub Message_goes_to_the_label_and_title_to_the_window_and_the_button_row_sets_the_width()
        Using frm = Open(MsgBoxStyle.YesNoCancel, MsgBoxStyle.Question, "保存しますか？")
            Dim Lbl = frm.Controls("Lbl_gm")
            Assert.Equal("保存しますか？", Lbl.Text)
            Assert.Equal("Title", frm.Text)
            Assert.True(Lbl.Right + 50 < frm.Width)
            ' The width is 50 plus each button's width and its 5 px gap; three buttons 75 wide
            ' would give 50 + 3 × 80 = 290.
            Assert.Equal(50 + Row(frm).Sum(Function(b) b.Width + 5), frm.Width)
        End Using
    End Sub

    <Fact>
    Sub Message_wider_than_800_wraps_at_800_and_sets_the_width()
        ' 200 full-width characters lay out wider than 1600 px, so the text must wrap onto at
        ' least three lines.
        Dim MsgMoji As String = StrDup(200, "あ")
        Using frm = Open(MsgBoxStyle.OkOnly, MsgBoxStyle.Information, MsgMoji)
            Dim Lbl = CType(frm.Controls("Lbl_gm"), Label)
            ' PreferredWidth is the one-line width that AutoSize gave the label.
            Dim Wide As Integer = Lbl.PreferredWidth
            Assert.True(Wide > 1600)
            Assert.False(Lbl.AutoSize)
            Assert.Equal(800, Lbl.Width)
            ' The height is points × 4/3, as pixels at 96 dpi, times (lines + 1); with Wide 1700
            ' and a 9-point font this is 12 × (3 + 1) = 48.
            Assert.Equal(CInt(Lbl.Font.Size * 4 / 3 * (Math.Ceiling(Wide / 800) + 1)), Lbl.Height)
            Assert.Equal(Lbl.Right + 50, frm.Width)
        End Using
    End Sub

    ''' <summary>
    ''' With three buttons, 3 is past the last index and -1 is below the first, so both fall back to
    ''' the first button.
    ''' </summary>
    <Theory>
    <InlineData(1, "いいえ")>
    <InlineData(3, "はい")>
    <InlineData(-1, "はい")>
    Sub Index_picks_the_focused_button_and_falls_back_to_the_first(Index As Integer, Label As String)
        Using frm = Open(MsgBoxStyle.YesNoCancel, MsgBoxStyle.OkOnly, Index:=Index)
            Assert.Equal(Label, frm.ActiveControl.Text)
        End Using
    End Sub

    <Theory>
    <InlineData(MsgBoxStyle.OkOnly, 0, MsgBoxResult.Ok)>
    <InlineData(MsgBoxStyle.OkCancel, 1, MsgBoxResult.Cancel)>
    <InlineData(MsgBoxStyle.YesNo, 0, MsgBoxResult.Yes)>
    <InlineData(MsgBoxStyle.YesNo, 1, MsgBoxResult.No)>
    <InlineData(MsgBoxStyle.AbortRetryIgnore, 0, MsgBoxResult.Abort)>
    <InlineData(MsgBoxStyle.AbortRetryIgnore, 1, MsgBoxResult.Retry)>
    <InlineData(MsgBoxStyle.AbortRetryIgnore, 2, MsgBoxResult.Ignore)>
    Sub Click_stores_the_answer_in_res_and_closes(BStyle As MsgBoxStyle, Position As Integer, Answer As MsgBoxResult)
        ' res is shared between tests, so it is reset to 0, which is no MsgBoxResult value, and a
        ' stale answer cannot pass.
        res = 0
        Using frm = Open(BStyle, MsgBoxStyle.OkOnly)
            Row(frm)(Position).PerformClick()
            Assert.Equal(Answer, res)
            ' After storing the answer the click hides the form rather than leaving it shown.
            Assert.False(frm.Visible)
        End Using
    End Sub
End Class
