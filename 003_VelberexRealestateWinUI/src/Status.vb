' Keeps the list of status names in a grid. Loading fills a binding source from StatusList.
' Double-clicking a row fetches that entry into objStatus and the text box, and the toolstrip
' adds, saves or deletes through the [Lib].Status object. objStatusList, objStatus and objCancel
' are shared across the handlers. Validation checks the text against the list last loaded, so
' TampilkanData must run before an add or save. Save and delete act on the objStatus that the
' double-click loads, and DapatEdit turns those two buttons on only in that edit mode.
Imports Velberex.Realestate.Win.Lib
Imports System.ComponentModel
Public Class Status
    ''' <summary>
    ''' Last list fetched by TampilkanData, which ValidasiStatus checks names against; it is Nothing
    ''' until a load succeeds.
    ''' </summary>
    Private objStatusList As StatusList
    ''' <summary>
    ''' Entry being edited: set by the grid double-click, and replaced in Simpan by the object Save
    ''' returns.
    ''' </summary>
    Private objStatus As [Lib].Status
    ''' <summary>
    ''' Validation sets this flag and the add and save paths read it; ResetKomponen, ValidasiStatus
    ''' and Hapus clear it.
    ''' </summary>
    Private objCancel As New CancelEventArgs
#Region "Toolstrip Control"
    Private Sub tipTampilkanData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTampilkanData.Click
        TampilkanData()
    End Sub
    Private Sub tipTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTambah.Click
        Tambah()
    End Sub
    Private Sub tipSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipSimpan.Click
       Simpan()
    End Sub
    Private Sub tipHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipHapus.Click
        Hapus()
    End Sub
    Private Sub tipReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipReset.Click
        ResetKomponen()
    End Sub
    Private Sub tipTutup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipTutup.Click
        ' Hides rather than closes, so the loaded list and the edit state remain for the next
        ' show.
        Me.Hide()
    End Sub
#End Region
#Region "User Control Event"
    Private Sub Status_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Loading first lets the grid build its columns from the bound list before their headers
        ' are set below.
        TampilkanData()
        With tipStatus
            .Items("tipTampilkanData").Text = My.Resources.btnTampilkanData
            .Items("tipTambah").Text = My.Resources.btnTambah
            .Items("tipSimpan").Text = My.Resources.btnSimpan
            .Items("tipHapus").Text = My.Resources.btnHapus
            .Items("tipReset").Text = My.Resources.btnReset
            .Items("tipTutup").Text = My.Resources.btnTutup
        End With
        lblStatus.Text = My.Resources.strStatus
        ' A list that failed to load leaves the grid without columns.
        If grdStatus.Columns.Count = 0 Then Exit Sub
        grdStatus.Columns("Status").HeaderText = My.Resources.strStatus
        ' Mono's column lookup by name minds case, so this is spelled "Id" as the double-click
        ' handler reads it.
        grdStatus.Columns("Id").Visible = False
    End Sub
#End Region
#Region "Business Methods"
   
    ''' <summary>
    ''' Returns the form to add mode and clears the text, the error marker and the cancel flag.
    ''' </summary>
    Private Sub ResetKomponen()
        Try
            Call DapatEdit(False)
            txtStatus.Text = String.Empty
            errStatus.SetError(txtStatus, "")
            objCancel.Cancel = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method ResetKomponen")
        End Try
    End Sub
    Private Sub TampilkanData()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' If this throws, the catch only shows a message, leaving objStatusList and the grid
            ' on their previous data.
            objStatusList = StatusList.GetStatusList()
            ' The old position may lie past the end of the new list.
            bsStatus.Position = 0
            bsStatus.DataSource = objStatusList
            grdStatus.DataSource = bsStatus
        Catch ex As Csla.DataPortalException
            ' BusinessException carries the exception raised behind the data portal, which tells
            ' more than the wrapping exception.
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method TampilkanData")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub Tambah()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Validasi sets objCancel, so empty text or a name already in objStatusList stops the
            ' add here.
            Call Validasi()
            If Not objCancel.Cancel = True Then
                Dim objNewStatus = [Lib].Status.NewStatus
                With objNewStatus
                    .Status = txtStatus.Text
                    .Save()
                    ' Reached only if Save returns, so a failed save keeps the typed name in the
                    ' box for another try.
                    Call ResetKomponen()
                End With
                ' Reloading puts the new name into objStatusList, so adding the same name again is
                ' refused by ValidasiStatus.
                Call TampilkanData()
                MsgBox(My.Resources.msgboxAdd, MsgBoxStyle.Information, My.Resources.strStatus)
            End If
        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Tambah")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub Hapus()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A save refused by validation leaves the flag set; it does not stop a delete.
            objCancel.Cancel = False
            If Not objCancel.Cancel = True Then
                ' An entry for which UseOnProperty returns True is kept, and errDelete is shown
                ' instead of the confirmation.
                If [Lib].Status.UseOnProperty(objStatus.Id) = False Then
                    Dim result As MsgBoxResult = MsgBox(My.Resources.questionDelete, MsgBoxStyle.YesNo, My.Resources.strStatus)
                    If result = MsgBoxResult.Yes Then
                        [Lib].Status.DeleteStatus(objStatus.Id)
                        Call ResetKomponen()
                        Call DapatEdit(False)
                        Call TampilkanData()
                        MsgBox(My.Resources.msgboxDelete, MsgBoxStyle.Information, My.Resources.strStatus)
                    Else
                        Call ResetKomponen()
                        Call DapatEdit(False)
                    End If
                Else
                    MsgBox(My.Resources.errDelete, MsgBoxStyle.Information, My.Resources.strStatus)
                End If
            End If
        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Hapus")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Hapus")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub Simpan()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Copying the text in first lets IsDirty tell whether anything changed; when nothing
            ' did, the form just leaves edit mode.
            objStatus.Status = txtStatus.Text
            If objStatus.IsDirty Then
                Call Validasi()
                If Not objCancel.Cancel Then
                    ' objStatus is replaced only after Save returns, and then by the object Save
                    ' hands back.
                    Dim objStatusClone = objStatus.Clone
                    objStatus = objStatusClone.Save
                    Call ResetKomponen()
                    Call DapatEdit(False)
                    Call TampilkanData()
                    MsgBox(My.Resources.msgboxUpdate, MsgBoxStyle.Information, My.Resources.strStatus)
                Else
                    ' Reading the entry again drops the refused name, so its own name passes
                    ' when it is typed back.
                    objStatus = [Lib].Status.GetStatus(objStatus.Id)
                End If
            Else
                Call ResetKomponen()
                Call DapatEdit(False)
            End If
        Catch ex As Csla.DataPortalException
            MsgBox(ex.BusinessException.ToString, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in Method Simpan")
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' The Boolean parameter shadows the field of the same name. True is edit mode (save and delete
    ''' on, add off), and False is the reverse.
    ''' </summary>
    Private Sub DapatEdit(ByVal objStatus As Boolean)
        If objStatus = True Then
            tipStatus.Items("tipSimpan").Enabled = True
            tipStatus.Items("tipHapus").Enabled = True
            tipStatus.Items("tipTambah").Enabled = False
        Else
            tipStatus.Items("tipSimpan").Enabled = False
            tipStatus.Items("tipHapus").Enabled = False
            tipStatus.Items("tipTambah").Enabled = True
        End If
    End Sub
#End Region
#Region "Validasi"
    Private Sub Validasi()
        Call ValidasiStatus()
    End Sub
    Private Sub ValidasiStatus()
        ' For example, empty text sets errKosong and a name found in objStatusList sets errUnik,
        ' both with Cancel True; any other text clears the marker and the flag.
        If txtStatus.Text = String.Empty Then
            errStatus.SetError(txtStatus, My.Resources.errKosong)
            objCancel.Cancel = True
        ElseIf objStatusList.Contains(txtStatus.Text) Then
            errStatus.SetError(txtStatus, My.Resources.errUnik)
            objCancel.Cancel = True
        Else
            errStatus.SetError(txtStatus, "")
            objCancel.Cancel = False
        End If
    End Sub
#End Region
#Region "Grid Control"
    Private Sub grdStatus_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdStatus.DoubleClick
        ' This guard keeps an empty grid from reaching SelectedRows.
        If grdStatus.Rows.Count > 0 Then
            ' ResetKomponen switches to add mode, so DapatEdit(True) must come after it.
            Call ResetKomponen()
            Call DapatEdit(True)
            ' Fetches the entry again by the hidden Id cell of the first selected row rather than
            ' using the bound list item.
            objStatus = [Lib].Status.GetStatus(grdStatus.SelectedRows.Item(0).Cells("Id").Value)
            txtStatus.Text = objStatus.Status
        End If
    End Sub
#End Region
End Class
