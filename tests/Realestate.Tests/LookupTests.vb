' The configuration lookups through the Lib, as their screens call it.
Public Class LookupTests

    <Fact>
    Public Sub TipeIsAddedFetchedEditedListedAndDeleted()
        Dim added As Tipe = Tipe.NewTipe()
        added.Tipe = "Ruko " & Guid.NewGuid.ToString("N")
        added = added.Save()
        Assert.True(added.Id > 0)
        Dim fetched As Tipe = Tipe.GetTipe(added.Id)
        Assert.Equal(added.Tipe, fetched.Tipe)
        fetched.Tipe &= " baru"
        fetched.Save()
        Assert.True(TipeList.GetTipeList().Contains(Tipe.GetTipe(added.Id).Tipe))
        Assert.False(Tipe.UseOnProperty(CInt(added.Id)))
        Tipe.DeleteTipe(added.Id)
        Assert.False(Tipe.Exists(added.Id))
    End Sub

End Class
