''' <summary>
''' The jobs of the Accounts Setup page, through the page as ./serve serves it. Each test makes its
''' own accounts, with names of its own.
''' </summary>
Public Class AccountsSetupTests

    ''' <summary>
    ''' Adds the first ten hex characters of a new GUID to the label, so each call gives a name that
    ''' no other test or earlier run has used.
    ''' </summary>
    Private Shared Function NewName(ByVal label As String) As String
        Return label & " " & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    ''' <summary>
    ''' The assertion stops the test at once when a save fails, so later steps never run against a
    ''' missing account.
    ''' </summary>
    Private Shared Sub Save(ByVal page As PageSession, ByVal name As String)
        Assert.Contains("Account saved successfully", page.Post("btSave", "txtAccountName", name))
    End Sub

    ''' <summary>
    ''' The rows are read from the HTML that the search post returns, in the order the grid shows
    ''' them.
    ''' </summary>
    Private Shared Function Search(ByVal page As PageSession, ByVal text As String) As List(Of String())
        page.Post("btnView", "txtSearch", text)
        Return page.Rows()
    End Function

    ''' <summary>Saves sixteen accounts named token 01 to token 16, after one that the token misses.</summary>
    Private Shared Function SaveSixteen(ByVal page As PageSession, ByVal token As String) As List(Of String)
        Save(page, NewName("Other"))
        Dim names As New List(Of String)
        For i As Integer = 1 To 16
            ' Zero-padding gives "token 01" to "token 16". The accounts are listed in code order,
            ' so the sixteenth comes last and stands alone on page two.
            names.Add(token & " " & i.ToString("00"))
            Save(page, names(i - 1))
        Next
        Return names
    End Function

    <Fact>
    Public Sub OpeningThePageListsASavedAccount()
        Dim name As String = NewName("Open")
        Save(New PageSession(), name)
        ' The newest account is the last in code order, so it is on the last page: the pager's last
        ' link leads there, the highest page number or Last.
        Dim page As New PageSession()
        ' Pager links carry postback arguments such as Page$2 or Page$Last, and the last match is
        ' the pager's final link. With a single page there is no pager, and the first page is
        ' checked.
        Dim pagerLinks As MatchCollection = Regex.Matches(page.Html, "Page\$\w+")
        If pagerLinks.Count > 0 Then page.Post("grdMarking", "__EVENTARGUMENT", pagerLinks(pagerLinks.Count - 1).Value)
        Assert.Contains(page.Rows(), Function(row) row(1) = name AndAlso row(2) = "ACTIVE")
    End Sub

    <Fact>
    Public Sub SavingAddsAnActiveAccountOnceAndNeverABlankName()
        Dim page As New PageSession()
        Dim name As String = NewName("Add")
        ' txtSearch is posted along with the save to show that a successful save empties both
        ' boxes.
        Assert.Contains("Account saved successfully", page.Post("btSave", "txtAccountName", name, "txtSearch", name))
        Assert.Equal("", page.Value("txtAccountName"))
        Assert.Equal("", page.Value("txtSearch"))
        Assert.Equal({"1", name, "ACTIVE"}, Search(page, name).Single())

        ' A name of only spaces counts as blank and is refused before any save.
        Dim html As String = page.Post("btSave", "txtAccountName", "   ")
        Assert.Contains("Please enter account name!", html)
        Assert.DoesNotContain("Account saved successfully", html)

        ' The upper-case copy matches the saved name in any letter case, so it is refused. Single
        ' shows that no second row was added.
        Assert.Contains("Account already exists!", page.Post("btSave", "txtAccountName", name.ToUpperInvariant()))
        Assert.Single(Search(page, name))
    End Sub

    <Fact>
    Public Sub EditingRenamesTheLoadedAccountUnlessAnotherHasTheName()
        Dim page As New PageSession()
        Dim token As String = NewName("Edit")
        Save(page, token & " A")
        Save(page, token & " B")
        Search(page, token & " A")
        ' After this search only "A" is listed, so ctl02 is its row, and its hidden code is what
        ' imgAdd should copy into hdnAccCode.
        Dim code As String = page.Value("grdMarking$ctl02$hdnNaccCode")
        page.Click("grdMarking$ctl02$imgAdd")
        Assert.Equal(token & " A", page.Value("txtAccountName"))
        Assert.Equal(code, page.Value("hdnAccCode"))
        ' With a code loaded, saving renames A rather than adding an account. C keeps A's code, so
        ' it is still listed before B.
        Save(page, token & " C")
        Assert.Equal({token & " C", token & " B"}, Search(page, token).Select(Function(row) row(1)))

        Search(page, token & " B")
        page.Click("grdMarking$ctl02$imgAdd")
        ' Saving B under its own name passes, because the duplicate check skips the loaded
        ' account's own code.
        Save(page, token & " B")
        Search(page, token & " B")
        page.Click("grdMarking$ctl02$imgAdd")
        ' Lower-case "c" matches C, an account other than the loaded B, so the rename is refused
        ' and the list stays unchanged.
        Assert.Contains("Account already exists!", page.Post("btSave", "txtAccountName", token & " c"))
        Assert.Equal({token & " C", token & " B"}, Search(page, token).Select(Function(row) row(1)))
    End Sub

    <Fact>
    Public Sub SearchListsOnlyTheNamesThatContainTheTextInAnyCase()
        Dim page As New PageSession()
        Dim token As String = Guid.NewGuid().ToString("N").Substring(0, 10)
        Save(page, "Search " & token & " one")
        Save(page, "SEARCH " & token.ToUpperInvariant() & " TWO")
        Save(page, NewName("Search"))
        ' "h " followed by the token matches the first two names in any case. The third name holds
        ' a different GUID.
        Assert.Equal({"Search " & token & " one", "SEARCH " & token.ToUpperInvariant() & " TWO"},
                     Search(page, "h " & token).Select(Function(row) row(1)))

        ' A search that finds nothing empties the grid and says so, after the browser's partial postback too.
        Assert.Contains("No data Found", page.PostPartial("btnView", "txtSearch", NewName("Nothing")))
        Assert.Empty(page.Rows())
    End Sub

    <Fact>
    Public Sub ClearingTheSearchListsEveryAccountFromPageOne()
        Dim page As New PageSession()
        Dim token As String = NewName("Clear")
        SaveSixteen(page, token)
        Search(page, token)
        ' Moving to page two first shows that Clear also resets the grid to page one.
        page.Post("grdMarking", "__EVENTARGUMENT", "Page$2")
        page.Post("btnClear")
        Assert.Equal("", page.Value("txtSearch"))
        ' A fresh session shows the unfiltered first page, so both grids must match row for row.
        Assert.Equal(New PageSession().Rows(), page.Rows())
    End Sub

    <Fact>
    Public Sub PagingShowsTheSixteenthAccountOnPageTwoInsideTheSearch()
        Dim page As New PageSession()
        Dim token As String = NewName("Paging")
        Dim names As List(Of String) = SaveSixteen(page, token)
        Search(page, token)
        page.Post("grdMarking", "__EVENTARGUMENT", "Page$2")
        ' Sl# 16 on page two shows that numbering continues across pages of the search results.
        Assert.Equal({"16", names(15), "ACTIVE"}, page.Rows().Single())
    End Sub

    <Fact>
    Public Sub TheStatusButtonDeactivatesAndActivatesAnAccount()
        Dim page As New PageSession()
        Dim name As String = NewName("Status")
        Save(page, name)
        Search(page, name)
        ' imgDelete toggles the status, so the first click deactivates, and the button then offers
        ' activation.
        Assert.Contains("Account updated successfully", page.Click("grdMarking$ctl02$imgDelete"))
        Assert.Equal("INACTIVE", Search(page, name).Single()(2))
        Assert.Matches("title=""Activate Account""[^>]*src=""../Img/ConfirmGreen.png""", page.Html)

        page.Click("grdMarking$ctl02$imgDelete")
        Assert.Equal("ACTIVE", Search(page, name).Single()(2))
        Assert.Matches("title=""Deactivate Account""[^>]*src=""../Img/cross_close.png""", page.Html)
    End Sub

    <Fact>
    Public Sub AnErrorIsWrittenToTheLogFile()
        Dim page As New PageSession()
        Dim name As String = NewName("Log")
        Save(page, name)
        Search(page, name)
        Dim badCode As String = NewName("bad")
        ' Putting a name in place of the hidden numeric code makes the row command fail. The GUID
        ' in the name lets the test find its own log line.
        page.Click("grdMarking$ctl02$imgDelete", "grdMarking$ctl02$hdnNaccCode", badCode)
        ' This goes from the test's output folder up to src/App_Data, where AddToLogFile writes
        ' when the site runs from src.
        Dim logFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/App_Data/ErrorLog.txt")
        Assert.Contains("grdMarking_RowCommand", File.ReadAllLines(logFile).Single(Function(line) line.Contains(badCode)))
    End Sub

End Class
