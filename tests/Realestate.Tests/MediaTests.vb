Imports System.IO
Imports System.Windows.Forms
Imports Scr = Velberex.Realestate.Win.UI

' Photos, videos and floor plans of a listing through their screens; records saved through the Lib as
' the screens save them (their Tambah, Simpan and Hapus end in a message box).
Public Class MediaTests

    ''' <summary>
    ''' Adds a file (record, then the screen's copy step) beside another, lists both, opens the first
    ''' by double-click, saves an edit keeping the stored file, deletes it and lists the other again
    ''' from the last row. The other's file is missing. names: dialog, copy step, list step, grid,
    ''' name box, double-click handler, path box.
    ''' </summary>
    Private Shared Function Exercise(ByVal screen As Control, ByVal item As Object, ByVal another As Object, ByVal folder As String, ByVal names() As String,
                                     ByVal fetch As Func(Of Integer, Object), ByVal delete As Action(Of Integer)) As Object
        Dim f As New Form
        f.Controls.Add(screen)
        f.Show()
        Dim tag = PropertiTests.NewTag(), file = tag & If(folder = "video", ".mp4", ".png")
        Dim picked = Path.Combine(Path.GetTempPath, tag, file)
        PropertiTests.NewPicture(picked)
        ' xunit shadow-copies the UI assembly, so the copy step would make its folder beside that copy.
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, folder))
        item.Nama = "N" & tag : item.Path = file : item.Save()
        Ui.Control(screen, names(0)).FileName = picked
        Ui.Control(screen, names(6)).Text = file
        Ui.Invoke(screen, names(1))
        Dim stored = Path.Combine(Application.StartupPath, folder, file)
        Assert.True(IO.File.Exists(stored))
        another.IdProperti = item.IdProperti : another.Nama = "O" & tag : another.Path = "x" & file : another.Save()
        Ui.Invoke(screen, names(2))
        Dim grid As DataGridView = Ui.Control(screen, names(3))
        Assert.Equal(2, grid.RowCount)
        ' The other row, opened after one with a file, shows no file, so saving it asks for one.
        For Each row In {0, 1}
            grid.ClearSelection() : grid.Rows(row).Selected = True
            Ui.Invoke(screen, names(5), Nothing, EventArgs.Empty)
        Next
        Assert.Equal("", Ui.Control(screen, names(6)).Text)
        grid.ClearSelection()
        grid.Rows(0).Selected = True
        Ui.Invoke(screen, names(5), Nothing, EventArgs.Empty)
        Assert.Equal("N" & tag, Ui.Control(screen, names(4)).Text)
        Assert.True(Ui.Control(screen, "tipSimpan").Enabled)
        Dim edited = fetch(item.Id).Clone
        edited.Nama = "E" & tag
        edited.Save(True)
        Ui.Invoke(screen, names(1))
        Assert.True(IO.File.Exists(stored))
        Assert.Equal("E" & tag, fetch(item.Id).Nama)
        delete(item.Id)
        Assert.False(item.Exists(item.Id))
        Assert.Empty(Ui.RelistFromLastRow(grid, Sub() Ui.Invoke(screen, names(2))))
        Assert.False(grid.Columns("Id").Visible Or grid.Columns("Path").Visible Or grid.Columns("IdProperti").Visible)
        Return screen
    End Function

    Private Shared Function NewItem(ByVal item As Object) As Object
        item.IdProperti = PropertiTests.NewListing(PropertiTests.NewTag()).Id
        Return item
    End Function

    <Fact>
    Public Sub PhotosAreAddedListedOpenedEditedAndDeleted()
        Dim item = NewItem(Gambar.NewGambar()), another = Gambar.NewGambar()
        Dim screen = Exercise(New Scr.Gambar(item.IdProperti, 1L), item, another, "img",
            {"opDlgGambar", "AddImage", "TampilkanGambar", "grdGambar", "txtNama", "grdGambar_DoubleClick", "txtPath"},
            Function(id) Gambar.GetGambar(id), Sub(id) Gambar.DeleteGambar(id))
        Assert.NotNull(Ui.Control(screen, "picGambar").Image)
        Dim c = Gambar.CriteriaInfo.NewCriteriaInfo : c.Nama = another.Nama : c.Path = another.Path : c.IdProperti = another.IdProperti
        Dim moved = Gambar.GetGambar(c)
        Assert.Equal(another.Id, moved.Id)
        moved.IdProperti = PropertiTests.NewListing(PropertiTests.NewTag()).Id : moved.Save()
        Assert.Equal(moved.IdProperti, Gambar.GetGambar(another.Id).IdProperti)
        Dim all As GambarList = GambarList.GetGambarList()
        Assert.True(all.Contains(all.GetItem(another.Id)))
    End Sub

    <Fact>
    Public Sub VideosAreAddedListedOpenedEditedAndDeleted()
        Dim item = NewItem(Video.NewVideo()), another = Video.NewVideo()
        Dim screen = Exercise(New Scr.Video(item.IdProperti, 1L), item, another, "video",
            {"opDlgVideo", "AddVideo", "TampilkanVideo", "grdVideo", "txtNama", "grdVideo_DoubleClick", "txtPath"},
            Function(id) Video.GetVideo(id), Sub(id) Video.DeleteVideo(id))
        Assert.Equal(Application.StartupPath & "/video/" & item.Path, Ui.Control(screen, "wmpVideo").URL)
        ' The other video is among all videos, is fetched by its values, and moves to another listing.
        Assert.Contains(VideoList.GetVideoList(), Function(v As VideoInfo) v.Id = another.Id)
        Dim c = Video.CriteriaInfo.NewCriteriaInfo
        c.Nama = another.Nama : c.Path = another.Path : c.IdProperti = another.IdProperti
        Dim moved = Video.GetVideo(c)
        Assert.Equal(another.Id, moved.Id)
        moved.IdProperti = PropertiTests.NewListing(PropertiTests.NewTag()).Id
        moved.Save()
        Assert.Equal(moved.IdProperti, Video.GetVideo(another.Id).IdProperti)
    End Sub

    <Fact>
    Public Sub FloorPlansAreAddedListedOpenedEditedAndDeleted()
        Dim item = NewItem(Denah.NewDenah()), another = Denah.NewDenah()
        Dim screen = Exercise(New Scr.Denah(item.IdProperti, 1L), item, another, "denah",
            {"opDlgDenah", "AddDenah", "TampilkanDenah", "grdDenah", "txtDenah", "grdDenah_DoubleClick", "txtPathDenah"},
            Function(id) Denah.GetDenah(id), Sub(id) Denah.DeleteDenah(id))
        Assert.NotNull(Ui.Control(screen, "picDenah").Image)
        Dim c = Denah.CriteriaInfo.NewCriteriaInfo : c.Nama = another.Nama : c.Path = another.Path : c.IdProperti = another.IdProperti
        Dim moved = Denah.GetDenah(c)
        Assert.Equal(another.Id, moved.Id)
        moved.IdProperti = PropertiTests.NewListing(PropertiTests.NewTag()).Id : moved.Save()
        Assert.Equal(moved.IdProperti, Denah.GetDenah(another.Id).IdProperti)
        Assert.True(DenahList.GetDenahList().Contains(another.Id))
        ' A plan picked with the name of a stored plan is added under a name of its own. Closing the
        ' dialog leaves the FileName set here, which the screen takes whatever the dialog returns.
        Dim tag = PropertiTests.NewTag(), picked = Path.Combine(Path.GetTempPath, tag, "plan.png")
        PropertiTests.NewPicture(picked)
        PropertiTests.NewPicture(Path.Combine(Application.StartupPath, "denah", "plan.png"))
        Ui.Control(screen, "opDlgDenah").FileName = picked
        Dim tick As New Timer With {.Interval = 200}
        AddHandler tick.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(o) o.GetType.Name = "DialogForm").ToList.ForEach(Sub(o) o.Close())
        tick.Start()
        Ui.Invoke(screen, "btnDenah_Click", Nothing, EventArgs.Empty)
        tick.Dispose()
        Dim named As String = Ui.Control(screen, "txtPathDenah").Text
        Assert.NotEqual("plan.png", named)
        Ui.Control(screen, "txtDenah").Text = "P" & tag
        Ui.Boxes(Sub() Ui.Invoke(screen, "tipTambah_Click", Nothing, EventArgs.Empty))
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "denah", named)))
    End Sub

    <Fact>
    Public Sub EmptyNameOrFileBlocksTheAdd()
        Dim id = PropertiTests.NewListing(PropertiTests.NewTag()).Id
        For Each screen As Control In {New Scr.Gambar(id, 1L), New Scr.Video(id, 1L), New Scr.Denah(id, 1L)}
            Ui.Invoke(screen, "tipTambah_Click", Nothing, EventArgs.Empty)
            Assert.True(CType(Ui.Field(screen, "objCancel"), System.ComponentModel.CancelEventArgs).Cancel)
        Next
        Dim c = GambarList.CriteriaInfo.NewCriteriaInfo
        c.IdProperti = id
        Assert.Empty(GambarList.GetGambarList(c))
    End Sub

End Class
