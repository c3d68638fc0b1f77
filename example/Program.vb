''' <summary>
''' Opens a modal yes/no/cancel question with the second button focused, then prints the answer left
''' in res.
''' </summary>
Module Program
    Sub Main()
        Dim frm As New FrmMain
        frm.Set_Btn_Contrl(MsgBoxStyle.YesNoCancel, MsgBoxStyle.Question, "保存しますか？", "確認")
        frm.Index = 1
        frm.ShowDialog()
        Console.WriteLine(res.ToString())
    End Sub
End Module
