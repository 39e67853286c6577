Public Class MainWindowTests

    <Fact>
    Public Sub J02_Clock()
        Ui.Run(Sub()
                   Ui.Invoke(Main, "Timer1_Tick", Nothing, EventArgs.Empty)
                   Assert.StartsWith("现在是" & Now.Year & "年", Main.Label16.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub J05_QuickButtons()
        Ui.Run(Sub()
                   Ui.Invoke(Main, "LoadShortCut")
                   GetShortCutSong()
                   Assert.Equal("下课铃", Main.Label7.Text)
                   Ui.Click(Main.Label7)
                   Assert.Equal("Playing 1/1: bell2.wav", Main.Player.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub J07_ClearAsks()
        Ui.Run(Sub()
                   Ui.Reply = DialogResult.No
                   Main.ListBox1.Items.Add("a.wav")
                   Ui.Click(Main.Button9)
                   Assert.Equal({"清空播放列表之后无法恢复，你确定要清空吗？"}, Ui.Said)
                   Assert.Equal(1, Main.ListBox1.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub J06_PlayFile()
        Ui.Run(Sub()
                   Ui.Pick(Main.OpenFileDialog1, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ring", "music1.wav"))
                   Ui.Click(Main.btnOpen)
                   Assert.Equal("Playing 1/1: music1.wav", Main.Player.Text)
               End Sub)
    End Sub
End Class
