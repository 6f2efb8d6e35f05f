Public Class ConnectionTests

    ' The window opens, auto-connect counts the attached boards, fills the instance list and enables Open.
    <Fact>
    Public Sub StartCountsAttachedBoards()
        Using Boards As New BoardFolder()
            Boards.Add("B1", "0100000002030700", 3)
            Boards.Add("B2", "0100000001010100", 63)
            Dim F = StartForm(2)
            Assert.Equal(2, F.CmbInst.Items.Count)
            Assert.True(F.btnOpen.Enabled)
            CloseForm(F)
        End Using
    End Sub

End Class
