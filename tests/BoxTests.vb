<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Opens the boxes through Display, as a caller does, and answers them from their Shown event.</summary>
Public Class BoxTests

    Private Shared Function Find(Of T As Control)(box As Form, name As String) As T
        Return CType(box.Controls.Find(name, True)(0), T)
    End Function

    <Fact>
    Public Sub MsgBoxReturnsTheClickedButton()
        NORLETECMsgBox.SetCompany(NORLETECMsgBox.CompanyList.NORLETEC)
        Dim box As New NORLETECMsgBox()
        AddHandler box.Shown, Sub() Find(Of Button)(box, "Button1").PerformClick()
        Assert.Equal(6, box.Display("Save?", MsgBoxStyle.YesNo, "Title", "Yes", "No", ""))
    End Sub

End Class
