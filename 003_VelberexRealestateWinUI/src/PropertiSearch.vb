' A search screen for property listings. On load it fills each lookup combo box from its list
' class and sets labels and toolbar text from resources. TampilkanData builds a
' PropertiList.CriteriaInfo from the filter controls and rebinds the grid through bsProperti.
' Double-clicking a row or pressing Tambah opens PropertiDetail docked inside a modal
' FrmContainer, then reruns the search. The Excel button copies the visible grid columns into a
' new worksheet. Toolbar availability depends on objUser, loaded in the constructor, and on
' DapatEdit, while the price text boxes and the price-range combo clear each other.
Imports Excel = Microsoft.Office.Interop.Excel
Imports Velberex.Realestate.Win.Lib
Imports System.ComponentModel

Public Class PropertiSearch
    ''' <summary>
    ''' Lookup lists loaded by the Display methods; each is also the DataSource of its
    ''' BindingSource, so assigning a new list here without rebinding leaves the combo box showing
    ''' the old one.
    ''' </summary>
    Dim objDaerahList As DaerahList
    Dim objTipeList As TipeList
    Dim objTransaksiList As TransaksiList
    Dim objSertifikatList As SertifikatList
    Dim objHadapList As HadapList
    Dim objStatusList As StatusList
    Dim objKontakList As KontakList
    Dim objListrikList As ListrikList
    ''' <summary>
    ''' Result of the last search; TampilkanData replaces it on every run and rebinds bsProperti to
    ''' it.
    ''' </summary>
    Dim objPropertiList As PropertiList
    Dim objProperti As Properti
    Dim objHargaPencarianList As HargaPencarianList
    Dim objCancel As New CancelEventArgs
    ''' <summary>
    ''' Replaced in New by the user loaded from the given id; IdKelompokUser decides which toolbar
    ''' items New and DapatEdit enable, and Id is passed on to each PropertiDetail.
    ''' </summary>
    Dim objUser As [Lib].User

#Region "Display Data"

    ''' <summary>
    ''' Each Display method binds a lookup list through its BindingSource with "id" as the value.
    ''' Text and the selection are then cleared so no item shows as chosen, which TampilkanData
    ''' reads as no filter.
    ''' </summary>
    Private Sub DisplayDaerah()
        objDaerahList = DaerahList.GetDaerahList()
        bsDaerah.DataSource = objDaerahList
        With Me.cboDaerah
            .DataSource = bsDaerah
            .ValueMember = "id"
            .DisplayMember = "Daerah"
            .Text = ""
            .SelectedIndex = -1
        End With
    End Sub

    Private Sub DisplayTipe()
        objTipeList = TipeList.GetTipeList()
        bsTipe.DataSource = objTipeList
        With Me.cboTipe
            .DataSource = bsTipe
            .ValueMember = "id"
            .DisplayMember = "Tipe"
            .Text = ""
            .SelectedIndex = -1
        End With
    End Sub

    Private Sub DisplayTransaksi()
        objTransaksiList = TransaksiList.GetTransaksiList()
        bsTransaksi.DataSource = objTransaksiList
        With Me.cboTransaksi
            .DataSource = bsTransaksi
            .DisplayMember = "Transaksi"
            .ValueMember = "id"
            .Text = ""
            .SelectedIndex = -1
        End With
    End Sub

    Private Sub DisplaySertifikat()
        objSertifikatList = SertifikatList.GetSertifikatList()
        bsSertifikat.DataSource = objSertifikatList
        With Me.cboSertifikat
            .DataSource = bsSertifikat
            .ValueMember = "id"
            .DisplayMember = "Sertifikat"
            .Text = ""
            .SelectedIndex = -1
        End With
    End Sub

    Private Sub DisplayHadap()
        objHadapList = HadapList.GetHadapList()
        bsHadap.DataSource = objHadapList
        With Me.cboHadap
            .DataSource = bsHadap
            .DisplayMember = "Hadap"
            .ValueMember = "id"
            .Text = ""
            .SelectedIndex = -1
        End With
    End Sub

    Private Sub DisplayStatus()
        objStatusList = StatusList.GetStatusList()
        bsStatus.DataSource = objStatusList
        With Me.cboStatus
            .DataSource = bsStatus
            .DisplayMember = "Status"
            .ValueMember = "id"
            .Text = ""
            .SelectedIndex = -1
        End With
    End Sub

    Private Sub DisplayKontak()
        objKontakList = KontakList.GetKontakList()
        bsKontak.DataSource = objKontakList
        With Me.cboKontak
            .DataSource = bsKontak
            .ValueMember = "id"
            .DisplayMember = "Nama"
            .Text = ""
            .SelectedIndex = -1
        End With
    End Sub

    Private Sub DisplayListrik()
        objListrikList = ListrikList.GetListrikList()
        bsListrik.DataSource = objListrikList
        With Me.cboListrik
            .DataSource = bsListrik
            .DisplayMember = "Listrik"
            .ValueMember = "id"
            .Text = ""
            .SelectedIndex = -1
        End With
    End Sub

    Private Sub DisplayHargaPencarian()
        objHargaPencarianList = HargaPencarianList.GetHargaPencarianList()
        bsHargaPencarian.DataSource = objHargaPencarianList
        With Me.cboHargaPencarian
            .DataSource = bsHargaPencarian
            .DisplayMember = "Keterangan"
            .ValueMember = "id"
            .Text = ""
            .SelectedIndex = -1
        End With
    End Sub

#End Region

#Region "Button"

    ''' <summary>
    ''' With True, tipTambah is always disabled, and tipTampilkanData is disabled too unless
    ''' IdKelompokUser is 3. With False both are enabled, then tipTambah is disabled again for group
    ''' 3, matching New. Example: a group 3 user after a reset gets Tampilkan enabled and Tambah
    ''' disabled.
    ''' </summary>
    Private Sub DapatEdit(ByVal objStatus As Boolean)
        If objStatus = True Then
            With Me
                If objUser.IdKelompokUser <> 3 Then
                    .tipProperti.Items("tipTambah").Enabled = False
                    .tipProperti.Items("tipTampilkanData").Enabled = False
                Else
                    .tipProperti.Items("tipTambah").Enabled = False
                End If
            End With
        Else
            Me.tipProperti.Items("tipTambah").Enabled = True
            Me.tipProperti.Items("tipTampilkanData").Enabled = True
            If objUser.IdKelompokUser = 3 Then
                Me.tipProperti.Items("tipTambah").Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns every filter control to its empty state so the next TampilkanData applies no combo
    ''' filter, clears errProperti and re-enables the toolbar through DapatEdit(False).
    ''' </summary>
    Private Sub ResetKomponen()
        With Me
            ' Text boxes are emptied rather than skipped, because TampilkanData copies their text
            ' into the criteria whatever it holds.
            .txtLokasi.Text = ""
            ' Under Mono the first -1 moves a list left on another item back to its first item; the
            ' second -1 then clears the choice.
            .cboDaerah.Text = ""
            .cboDaerah.SelectedIndex = -1 : .cboDaerah.SelectedIndex = -1
            .cboTipe.Text = ""
            .cboTipe.SelectedIndex = -1 : .cboTipe.SelectedIndex = -1
            .cboTransaksi.Text = ""
            .cboTransaksi.SelectedIndex = -1 : .cboTransaksi.SelectedIndex = -1
            .txtHarga.Text = ""
            .txtHargaAntara.Text = ""
            .cboHargaPencarian.Text = ""
            .cboHargaPencarian.SelectedIndex = -1 : .cboHargaPencarian.SelectedIndex = -1
            .cboSertifikat.Text = ""
            .cboSertifikat.SelectedIndex = -1 : .cboSertifikat.SelectedIndex = -1
            .txtLuasTanah.Text = ""
            .txtTelepon.Text = ""
            .txtKamarMandi.Text = ""
            .txtKamarTidur.Text = ""
            .cboListrik.Text = ""
            .cboListrik.SelectedIndex = -1 : .cboListrik.SelectedIndex = -1
            .cboHadap.Text = ""
            .cboHadap.SelectedIndex = -1 : .cboHadap.SelectedIndex = -1
            .cboStatus.Text = ""
            .cboStatus.SelectedIndex = -1 : .cboStatus.SelectedIndex = -1
            .cboKontak.Text = ""
            .cboKontak.SelectedIndex = -1 : .cboKontak.SelectedIndex = -1
            .txtLuasBangunan.Text = ""
            ' TampilkanData always copies Checked into Saleable, so after a reset the search sends
            ' a real False for this criterion rather than leaving it out.
            .chkSaleable.Checked = False
            .objCancel.Cancel = False

            .errProperti.Clear()

            .DapatEdit(False)
            If .grdProperti.RowCount > 0 Then
                .tipExcel.Enabled = False
            End If
        End With
        Me.objCancel.Cancel = False
    End Sub

    ''' <summary>
    ''' Fills the criteria, runs the query, rebinds the grid, then sets headers, order and
    ''' visibility by the property names of the bound items. Any exception stops the remaining steps
    ''' and shows its message, so a missing column name leaves later columns unformatted.
    ''' </summary>
    Private Sub TampilkanData()
        Dim objCriteria As PropertiList.CriteriaInfo

        Try
            objCriteria = PropertiList.CriteriaInfo.NewCriteriaInfo

            With objCriteria
                ' Text boxes are copied as typed, empty strings included, with no parsing or
                ' validation here.
                .Lokasi = Me.txtLokasi.Text
                ' A combo counts as a filter only when its text is non-empty, and its
                ' SelectedValue is then the item's id because ValueMember is "id". After a reset
                ' the text is empty, so the Id field keeps whatever NewCriteriaInfo gave it.
                If Me.cboDaerah.Text <> String.Empty Then
                    .IdDaerah = Me.cboDaerah.SelectedValue
                End If
                If Me.cboTipe.Text <> String.Empty Then
                    .IdTipe = Me.cboTipe.SelectedValue
                End If
                If Me.cboTransaksi.Text <> String.Empty Then
                    .IdTransaksi = Me.cboTransaksi.SelectedValue
                End If
                .Harga = Me.txtHarga.Text
                .HargaAntara = Me.txtHargaAntara.Text
                ' Takes the id of the chosen price range; the Harga handlers keep this combo and
                ' the two price boxes from both being filled through the UI.
                If Me.cboHargaPencarian.Text <> String.Empty Then
                    .HargaPencarian = Me.cboHargaPencarian.SelectedValue
                End If
                If Me.cboSertifikat.Text <> String.Empty Then
                    .IdSertifikat = Me.cboSertifikat.SelectedValue
                End If
                .LT = Me.txtLuasTanah.Text
                .LB = Me.txtLuasBangunan.Text
                .TLP = Me.txtTelepon.Text
                .KT = Me.txtKamarTidur.Text
                .KM = Me.txtKamarMandi.Text
                If Me.cboListrik.Text <> String.Empty Then
                    .IdListrik = Me.cboListrik.SelectedValue
                End If
                If Me.cboHadap.Text <> String.Empty Then
                    .IdHadap = Me.cboHadap.SelectedValue
                End If
                If Me.cboStatus.Text <> String.Empty Then
                    .IdStatus = Me.cboStatus.SelectedValue
                End If
                If Me.cboKontak.Text <> String.Empty Then
                    .IdKontak = Me.cboKontak.SelectedValue
                End If
                .Saleable = Me.chkSaleable.Checked
            End With

            ' Each search builds a fresh list from the criteria rather than filtering the previous
            ' result.
            objPropertiList = PropertiList.GetPropertiList(objCriteria)
            ' The old position may lie past the end of the new list.
            bsProperti.Position = 0
            ' The grid is bound through bsProperti, so its current row follows
            ' bsProperti.Position.
            bsProperti.DataSource = objPropertiList
            Me.grdProperti.DataSource = bsProperti
            With Me.grdProperti
                ' Header captions come from resources so the grid matches the form's labels, e.g.
                ' LT and LB use the same strings as the land and building area labels.
                .Columns("Lokasi").HeaderText = My.Resources.strLokasi
                .Columns("Daerah").HeaderText = My.Resources.strDaerah
                .Columns("Tipe").HeaderText = My.Resources.strTipe
                .Columns("Transaksi").HeaderText = My.Resources.strTransaksi
                .Columns("Harga").HeaderText = My.Resources.strHarga
                .Columns("Sertifikat").HeaderText = My.Resources.strSertifikat
                .Columns("LT").HeaderText = My.Resources.strLuasTanah
                .Columns("LB").HeaderText = My.Resources.strLuasBangunan
                .Columns("TLP").HeaderText = My.Resources.strTelepon
                .Columns("KT").HeaderText = My.Resources.strKamarTidur
                .Columns("KM").HeaderText = My.Resources.strKamarMandi
                .Columns("Listrik").HeaderText = My.Resources.strListrik
                .Columns("Hadap").HeaderText = My.Resources.strHadap
                .Columns("Status").HeaderText = My.Resources.strStatus
                .Columns("Kontak").HeaderText = My.Resources.strKontak
                .Columns("Saleable").HeaderText = My.Resources.strSpecial
                ' Visible columns take display positions 0 to 15 in this order, e.g. Sertifikat is
                ' placed at 3, ahead of Transaksi at 4, whatever order the list's properties come
                ' in.
                .Columns("Lokasi").DisplayIndex = 0
                .Columns("Daerah").DisplayIndex = 1
                .Columns("Tipe").DisplayIndex = 2
                .Columns("Sertifikat").DisplayIndex = 3
                .Columns("Transaksi").DisplayIndex = 4
                .Columns("Harga").DisplayIndex = 5
                .Columns("LT").DisplayIndex = 6
                .Columns("LB").DisplayIndex = 7
                .Columns("KT").DisplayIndex = 8
                .Columns("KM").DisplayIndex = 9
                .Columns("TLP").DisplayIndex = 10
                .Columns("Listrik").DisplayIndex = 11
                .Columns("Hadap").DisplayIndex = 12
                .Columns("Status").DisplayIndex = 13
                .Columns("Kontak").DisplayIndex = 14
                .Columns("Saleable").DisplayIndex = 15
                ' Ids, timestamps, description and image stay bound but hidden; the Excel export
                ' skips them because it copies only visible columns, and grdProperti_DoubleClick
                ' still reads the id from the row.
                .Columns("Id").Visible = False
                .Columns("IdDaerah").Visible = False
                .Columns("IdTipe").Visible = False
                .Columns("IdTransaksi").Visible = False
                .Columns("IdSertifikat").Visible = False
                .Columns("IdListrik").Visible = False
                .Columns("IdHadap").Visible = False
                .Columns("IdStatus").Visible = False
                .Columns("IdKontak").Visible = False
                .Columns("CreatedOn").Visible = False
                .Columns("LastUpdate").Visible = False
                .Columns("Deskripsi").Visible = False
                .Columns("Gambar").Visible = False
            End With
            ' Export is offered only when the search returned rows, so an empty result cannot open
            ' an empty workbook.
            If Me.grdProperti.RowCount > 0 Then
                Me.tipExcel.Enabled = True
            Else
                Me.tipExcel.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error in Method TampilkanData")
        End Try
    End Sub

#End Region

    Sub New(ByVal idUser As Long)
        ' objUser holds a new empty user until InitializeComponent has run, and is then replaced
        ' by the user loaded from idUser.
        objUser = [Lib].User.NewUser()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.objUser = [Lib].User.GetUser(idUser)
        ' Group 3 users start with tipTambah disabled, the same rule DapatEdit applies.
        If Me.objUser.IdKelompokUser = 3 Then
            Me.tipProperti.Items("tipTambah").Enabled = False
        End If
    End Sub

#Region "Toll Strip"
    ''' <summary>
    ''' Runs the search with whatever the filter controls currently hold.
    ''' </summary>
    Private Sub tipTampilkanData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTampilkanData.Click
        TampilkanData()
    End Sub

    ''' <summary>
    ''' Opens a blank PropertiDetail built from the user id only, in a modal FrmContainer, then
    ''' searches again with the current filters so a newly added listing can appear.
    ''' </summary>
    Private Sub tipTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTambah.Click
        Dim objFrmContainer As New FrmContainer

        Dim objPropertiDetail As New PropertiDetail(Me.objUser.Id)
        objFrmContainer.Controls.Add(objPropertiDetail)
        objPropertiDetail.Show()
        ' Fill makes the detail control take the whole client area of the container; it is set
        ' before ShowDialog so the layout is in place when the dialog opens.
        objPropertiDetail.Dock = DockStyle.Fill
        objFrmContainer.ShowDialog()

        ' Runs only after ShowDialog returns, i.e. once the dialog is closed.
        TampilkanData()
    End Sub

    Private Sub tipReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipReset.Click
        ResetKomponen()
    End Sub

    ''' <summary>
    ''' Hiding keeps the instance, its filters and its grid, so the form can be shown again in the
    ''' same state.
    ''' </summary>
    Private Sub tipTutup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTutup.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Starts a new Excel instance through COM interop, writes a title, a header row and the
    ''' visible grid cells into the first sheet, autofits and shows Excel, leaving saving and
    ''' closing to the user. Any error shows only its message.
    ''' </summary>
    Private Sub tipExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipExcel.Click
        Dim oExcel As Excel.Application
        Dim oWorkBook As Excel.Workbook
        Dim oWorkSheet As Excel.Worksheet
        Dim oCell As Excel.Range
        Dim col As Integer   '//nomer kolom data
        Dim row As Integer   '//nomer baris data
        Dim i As Integer

        Try
            ' Creating ApplicationClass launches Excel itself, so this needs Excel installed on
            ' the machine.
            oExcel = New Excel.ApplicationClass
            oWorkBook = oExcel.Workbooks.Add
            oWorkSheet = DirectCast(oWorkBook.Worksheets.Item(1), Excel.Worksheet)
            With oWorkSheet
                .Name = "RealEstate"

                ' The product name goes in A1 at 17 points as the sheet title, above the blank row
                ' 2.
                oCell = .Cells(1, 1)
                oCell.Value = My.Resources.NamaProduk
                oCell.Font.Size = 17

                '//cetak header grid
                row = 1
                col = 0
                ' Headers go to sheet row 3, leaving row 2 blank under the title in row 1 and row
                ' 4 blank above the data. Here col counts sheet columns, one per visible grid
                ' column.
                For i = 1 To Me.grdProperti.ColumnCount
                    If Me.grdProperti.Columns(i - 1).Visible = True Then
                        '//untuk mencetak field visible true saja
                        col += 1
                        oCell = .Cells(3, col)
                        oCell.Value = Me.grdProperti.Columns(i - 1).HeaderText
                    End If
                Next

                '//cetak isi grid
                row = 1   '//index baris data
                col = 0   '//index kolom data
                ' Here col counts sheet columns and row counts grid rows. Only visible grid columns
                ' are exported, in the order of the Columns collection, not the DisplayIndex order
                ' set in TampilkanData. Data starts
                ' at sheet row 5, so grid row 2 of the third visible column lands in cell (6, 3).
                For i = 1 To Me.grdProperti.ColumnCount
                    If Me.grdProperti.Columns(i - 1).Visible = True Then
                        col += 1
                        For row = 1 To Me.grdProperti.RowCount
                            oCell = .Cells(row + 4, col)
                            ' Each cell is written with its own COM call, so export time grows
                            ' with rows times visible columns.
                            oCell.Value = Me.grdProperti.Rows(row - 1).Cells(i - 1).Value
                        Next
                    End If
                Next
            End With

            ' Autofit runs after all values are written so widths fit the longest header or value
            ' in each column.
            oWorkSheet.Columns().AutoFit()
            ' Excel is made visible only at the end, so the user sees the finished sheet.
            oExcel.Visible = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Form Edit"
    ''' <summary>
    ''' The combos are filled before the labels, and each Display method leaves its combo empty with
    ''' no selection. Some labels cover two inputs, e.g. lblTipe reads Tipe/ Sertifikat for the type
    ''' and certificate combos.
    ''' </summary>
    Private Sub PropertiSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DisplayDaerah()
        DisplayTipe()
        DisplayTransaksi()
        DisplaySertifikat()
        DisplayHadap()
        DisplayStatus()
        DisplayKontak()
        DisplayListrik()
        DisplayHargaPencarian()
        With tipProperti
            .Items("tipTampilkanData").Text = My.Resources.btnTampilkanData
            .Items("tipTambah").Text = My.Resources.btnTambah
            .Items("tipReset").Text = My.Resources.btnReset
            .Items("tipTutup").Text = My.Resources.btnTutup
        End With
        With Me
            .lblLokasi.Text = My.Resources.strLokasi
            .lblDaerah.Text = My.Resources.strDaerah
            .lblTipe.Text = My.Resources.strTipe & "/ " & My.Resources.strSertifikat
            .lblTransaksi.Text = My.Resources.strTransaksi
            .lblHarga.Text = My.Resources.strHargaMin
            .lblHargaAntara.Text = My.Resources.strHargaMax
            .lblHargaPencarian.Text = My.Resources.strHargaPencarian
            .lblLuasTanah.Text = My.Resources.strLuasTanah & "/ " & My.Resources.strBangunan
            .lblKamarTidur.Text = My.Resources.strKamarTidur & "/ " & My.Resources.strMandi
            .lblTelepon.Text = My.Resources.strTelepon & "/ " & My.Resources.strListrik
            .lblHadap.Text = My.Resources.strHadap
            .lblStatus.Text = My.Resources.strStatus
            .lblKontak.Text = My.Resources.strKontak
            .chkSaleable.Text = My.Resources.strSpecial
        End With
    End Sub
#End Region

#Region "Display Detail"
    ''' <summary>
    ''' Opens the selected row's property in PropertiDetail by its id and the user id, then reruns
    ''' the search after the dialog closes.
    ''' </summary>
    Private Sub grdProperti_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProperti.DoubleClick
        Dim objFrmContainer As FrmContainer
        Dim objPropertiDetail As PropertiDetail

        Try
            If Me.grdProperti.Rows.Count > 0 Then
                ' Because the filters are reset first, the search after the dialog runs with empty
                ' filters rather than the ones that found this row.
                ResetKomponen()
                objFrmContainer = New FrmContainer

                objPropertiDetail = New PropertiDetail(Me.grdProperti.SelectedRows(0).Cells("id").Value, Me.objUser.Id)
                objFrmContainer.Controls.Add(objPropertiDetail)
                objPropertiDetail.Show()
                objPropertiDetail.Dock = DockStyle.Fill

                objFrmContainer.ShowDialog()
                TampilkanData()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error in Method grdProperti_DoubleClickRow")
        End Try
    End Sub
#End Region

#Region "Harga"

    ''' <summary>
    ''' Choosing a price range clears the min and max boxes, so only one kind of price filter is
    ''' sent. SelectionChangeCommitted fires only on a user choice, not on the SelectedIndex changes
    ''' made in code, so the TextChanged handlers and ResetKomponen do not trigger it.
    ''' </summary>
    Private Sub cboHargaPencarian_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHargaPencarian.SelectionChangeCommitted
        ' Clearing the boxes fires their TextChanged handlers, but with empty text those do
        ' nothing, so the chosen range stays.
        Me.txtHarga.Text = String.Empty
        Me.txtHargaAntara.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Typing a minimum price clears the price-range combo; an empty text, as set by a reset or by
    ''' choosing a range, leaves the combo untouched.
    ''' </summary>
    Private Sub txtHarga_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHarga.TextChanged
        If Me.txtHarga.Text <> String.Empty Then
            ' Cleared twice, as in ResetKomponen.
            Me.cboHargaPencarian.Text = ""
            Me.cboHargaPencarian.SelectedIndex = -1 : Me.cboHargaPencarian.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the maximum price: any non-empty text clears the price-range combo, and empty
    ''' text does nothing.
    ''' </summary>
    Private Sub txtHargaAntara_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHargaAntara.TextChanged
        If Me.txtHargaAntara.Text <> String.Empty Then
            Me.cboHargaPencarian.Text = ""
            Me.cboHargaPencarian.SelectedIndex = -1 : Me.cboHargaPencarian.SelectedIndex = -1
        End If
    End Sub

#End Region

End Class
