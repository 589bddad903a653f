' Drives the form's series paging bar: the back, next and delete buttons plus the current and
' total page labels. Pages are numbered from 1 and serve as keys into Form1.MasterDictionary.
' Setting CurPage updates its label and the buttons and loads that series; setting PageCount
' updates its label and moves to the last page. Deleting removes the current series, renumbers the
' later ones down by one and reloads the form's data and graph.
Imports BleachDecompControlLibrary

Public Class SeriesNavBar
    Private _btnBack As Windows.Forms.Button
    Private _btnNext As Windows.Forms.Button
    Private _btnDelete As Windows.Forms.Button
    Private _pnlSeriesBar As Windows.Forms.Panel
    Private _lblCurPage As Windows.Forms.Label
    Private _lblNumPages As Windows.Forms.Label

    ''' <summary>
    ''' The setters act only on a real change; the constructor writes the fields directly, so no
    ''' series is loaded during construction.
    ''' </summary>
    Private _curPage As Integer
    Public Property CurPage() As Integer
        Get
            Return _curPage
        End Get
        Set(ByVal value As Integer)
            If _curPage <> value Then
                _curPage = value
                _lblCurPage.Text = _curPage
                EnableDisableButtons()
                Form1.LoadSeries(_curPage)
            End If
        End Set
    End Property

    Private _pageCount As Integer
    Public Property PageCount() As Integer
        Get
            Return _pageCount
        End Get
        Set(ByVal value As Integer)
            If _pageCount <> value Then
                _pageCount = value
                _lblNumPages.Text = _pageCount
                ' Changing the count always moves to the last page, which the CurPage setter loads
                ' only when it differs from the current page.
                CurPage = _pageCount
                EnableDisableButtons()
            End If
        End Set
    End Property

    Private Sub EnableDisableButtons()
        _btnBack.Enabled = CanGoBack()
        _btnNext.Enabled = CanGoNext()
        _btnDelete.Enabled = CanDelete()
    End Sub

    Private _Visible As Boolean
    Public Property Visible() As Boolean
        Get
            Return _Visible
        End Get
        Set(ByVal value As Boolean)
            _Visible = value
            _pnlSeriesBar.Visible = _Visible
        End Set
    End Property

    Public Sub IncrementNumberOfPages()
        ' Going through the setter makes the new page current and loads it.
        PageCount += 1
    End Sub

    Public Function CanGoBack() As Boolean
        Return _curPage > 1
    End Function

    Public Function CanGoNext() As Boolean
        Return _curPage < _pageCount
    End Function

    ''' <summary>
    ''' At least one page must remain, so deleting is allowed only from two pages up.
    ''' </summary>
    Public Function CanDelete() As Boolean
        Return _pageCount > 1
    End Function

    Protected Sub Next_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        If CanGoNext() Then
            CurPage += 1
            With Form1
                .lblStatus.Visible = False
            End With
        End If
    End Sub

    Protected Sub Back_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        If CanGoBack() Then
            CurPage -= 1
            With Form1
                .lblStatus.Visible = False
            End With
        End If
    End Sub

    Private Sub DeleteCurrentPageFromMasterDictionary()
        ' Keys are copied first because the dictionary cannot be changed while its Keys are being
        ' enumerated. They are sorted, since the dictionary's own order is not the key order once
        ' pages have been removed and added, and each key must move before the one above it.
        Dim oldKeys As New List(Of Integer)

        For Each key As Integer In Form1.MasterDictionary.Keys
            oldKeys.Add(key)
        Next
        oldKeys.Sort()

        Form1.MasterDictionary.Remove(_curPage)

        ' Example: with pages 1 to 4 and page 2 deleted, 3 becomes 2 and then 4 becomes 3.
        For Each key As Integer In oldKeys
            If key > _curPage Then
                Dim tempDict As Dictionary(Of BleachTypes, BleachStudy) = Form1.MasterDictionary(key)
                Form1.MasterDictionary.Remove(key)
                Form1.MasterDictionary.Add(key - 1, tempDict)
            End If
        Next
    End Sub

    Protected Sub Delete_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        DeleteCurrentPageFromMasterDictionary()
        ' Lowering the count moves to the new last page. LoadSeries is then called directly
        ' because deleting page 3 of 4, for example, leaves CurPage at 3, so the setter loads
        ' nothing.
        PageCount -= 1
        With Form1
            .LoadSeries(_curPage)
            .PopulateDataSet()
            .UpdateSelectedGraph()
            .lblStatus.Text = "Series Successfully Deleted."
            .lblStatus.Visible = True
        End With
    End Sub

    Protected Sub CurrentPage_Changed()
        _lblCurPage.Text = _curPage
        Form1.LoadSeries(_curPage)
    End Sub

    Public Sub New()
        _lblCurPage = Form1.lblCurrentPage
        _lblNumPages = Form1.lblNumberOfPages
        _btnBack = Form1.btnBack
        _btnNext = Form1.btnNext
        _btnDelete = Form1.btnDelete
        _pnlSeriesBar = Form1.pnlSeriesBar
        ' Runs while both counters are still 0, which leaves all three buttons disabled.
        EnableDisableButtons()

        _pageCount = 1
        _curPage = 1

        AddHandler _btnBack.Click, AddressOf Back_Clicked
        AddHandler _btnNext.Click, AddressOf Next_Clicked
        AddHandler _btnDelete.Click, AddressOf Delete_Clicked
    End Sub

End Class
