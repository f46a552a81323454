''' <summary>
''' What the page does and the rules that it rests on, against the site that start.sh serves, with the
''' rows of tests/data.sql.
''' </summary>
Public Class PageTests

    <Fact>
    Public Sub WithoutSignInThePageSendsToSignInAndComesBack()
        Dim client As New PageClient(Nothing)
        Assert.Contains("Hospital code", client.Open())
        Assert.Equal("/Login.aspx", client.LastUri.AbsolutePath)

        Dim page = client.SignIn(client.LastUri.PathAndQuery, "T1")
        Assert.Equal(PageClient.PagePath, client.LastUri.AbsolutePath)
        Assert.Contains("<title>Previously Completed Surgery</title>", page)
    End Sub

    <Fact>
    Public Sub OpenedWithoutPtNoShowsTheSearchBarAndNoList()
        Dim page = New PageClient().Open()
        Assert.Contains("id=""divTitle""", page)
        Assert.Contains("id=""btnDialogClose""", page)
        Assert.Contains("id=""divSerachData""", page)
        Assert.DoesNotContain("id=""tblSurgeryList""", page)
    End Sub

    <Fact>
    Public Sub OpenedWithPtNoListsThatPatientsSurgeriesAlone()
        ' A PtNo in the query hides the title, the close button and the search bar, and matches
        ' the number whole: XTQ12X alone, not the other numbers that contain TQ12.
        Dim page = New PageClient().Open("?PtNo=XTQ12X")
        Assert.DoesNotContain("id=""divTitle""", page)
        Assert.DoesNotContain("id=""btnDialogClose""", page)
        Assert.DoesNotContain("id=""divSerachData""", page)
        Assert.Equal({"XTQ12X"}, PageClient.Numbers(page))
        AssertPatientAbove(page, "XTQ12X", "Anna Rose Mary")
    End Sub

    <Fact>
    Public Sub SearchShowsEachRowsDetailsAndThePatientAbove()
        Dim delta = New PageClient().Click("btnSearch", "TQ12", mode:="EX")
        Dim row = Assert.Single(PageClient.Rows(delta))
        ' The description cell is cut to 30 characters, with the full text kept in its title;
        ' 09:30 to 11:15 gives a DURATION of 01:45.
        Assert.Equal({"1", "TQ12", "Rose", "Laparoscopic cholecystectomy w", "Dr. Meena Iyer",
                      "05/03/2026", "05/03/2026 09:30:00 AM", "05/03/2026 11:15:00 AM", "01:45"}, row)
        Assert.Contains("title=""Laparoscopic cholecystectomy with cholangiogram""", delta)
        AssertPatientAbove(delta, "TQ12", "Rose")
    End Sub

    Private Shared Sub AssertPatientAbove(html As String, number As String, name As String)
        ' The \s* lets the label's text sit between whitespace in the markup.
        Assert.Matches("id=""lblPatientNo""[^>]*>\s*" & number & "\s*<", html)
        Assert.Matches("id=""lblPatientName""[^>]*>\s*" & name & "\s*<", html)
    End Sub

    <Fact>
    Public Sub BookingWithoutSurgeonShowsNoSurgeon()
        Dim row = Assert.Single(PageClient.Rows(New PageClient().Click("btnSearch", "XTQ12", mode:="EX")))
        ' For a booking with no surgeon the query's COALESCE leaves just "Dr.", yet the cell is
        ' expected to be empty.
        Assert.Equal("", row(4))
    End Sub

    ' The numbers are typed in lower case: they match because the search converts them first.
    <Theory>
    <InlineData("AW", "tq12", "", "TQ12 TQ12X XTQ12 XTQ12X")>
    <InlineData("ED", "tq12", "", "TQ12 XTQ12")>
    <InlineData("EX", "tq12", "", "TQ12")>
    <InlineData("ST", "tq12", "", "TQ12 TQ12X")>
    <InlineData("AW", "", "rose", "TQ12 TQ12X XTQ12 XTQ12X")>
    <InlineData("ED", "", "rose", "TQ12 XTQ12")>
    <InlineData("EX", "", "rose", "TQ12")>
    <InlineData("ST", "", "rose", "TQ12 TQ12X")>
    <InlineData("AW", "tq12x", "anna", "XTQ12X")>
    <InlineData("AW", "", "d'souza", "QT7")>
    Public Sub EachModeMatchesNumberAndNameWhereItSays(mode As String, ptNo As String, ptName As String, expected As String)
        ' The two boxes combine: "tq12x" alone matches TQ12X and XTQ12X, and "anna" narrows that
        ' to XTQ12X; "d'souza" checks that an apostrophe in the name still finds QT7.
        Dim numbers = PageClient.Numbers(New PageClient().Click("btnSearch", ptNo, ptName, mode))
        ' Sorting is needed because the list comes ordered by start time, newest first, not by
        ' number.
        Assert.Equal(expected, String.Join(" ", numbers.OrderBy(Function(n) n)))
    End Sub

    <Fact>
    Public Sub OnlyTheSignedInHospitalsSurgeriesAreListed()
        ' Signed in to T2, the same TQ12 search finds only T2's booking, because the query filters
        ' on the signed-in HO_CODE.
        Dim rows = PageClient.Rows(New PageClient("T2").Click("btnSearch", "TQ12"))
        Assert.Equal("Cataract surgery at T2", Assert.Single(rows)(3))
    End Sub

    <Fact>
    Public Sub SearchWithNoMatchGivesAnEmptyList()
        Dim delta = New PageClient().Click("btnSearch", "NOSUCH")
        ' The table is still rendered with no rows; the browser test shows that divNoData then
        ' appears.
        Assert.Contains("id=""tblSurgeryList""", delta)
        Assert.Empty(PageClient.Rows(delta))
    End Sub

    <Fact>
    Public Sub SearchWithBothBoxesEmptyWarnsAndListsNothing()
        Dim delta = New PageClient().Click("btnSearch")
        Assert.Contains("ShowError('Warning','Please Enter At Least One Criteria ');", delta)
        Assert.DoesNotContain("id=""tblSurgeryList""", delta)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheBoxesAndTheList()
        Dim client As New PageClient()
        ' Opening first takes the page state fields from a full page before the two postbacks.
        client.Open()
        Assert.NotEmpty(PageClient.Rows(client.Click("btnSearch", "TQ12", "Rose", "ST")))

        ' The boxes are posted filled in, so the empty values and the AW option in the reply come
        ' from the Clear handler itself.
        Dim delta = client.Click("btnClear", "TQ12", "Rose", "ST")
        Assert.Matches("id=""txtPtNo""[^>]*value="""" />", delta)
        Assert.Matches("id=""txtPtName""[^>]*value="""" />", delta)
        Assert.Contains("<option selected=""selected"" value=""AW"">", delta)
        Assert.DoesNotContain("id=""tblSurgeryList""", delta)
    End Sub

    ' A number that ends in a backslash makes the End mode's LIKE pattern fail in the database.
    <Fact>
    Public Sub SearchThatFailsInTheDatabaseReportsAndWritesTheLog()
        Dim log = IO.Path.Combine(AppContext.BaseDirectory, "../../../../src/App_Data/ErrorLog.txt")
        ' Only the text appended after this length is checked, so older entries cannot satisfy the
        ' assertion.
        Dim before = If(IO.File.Exists(log), New IO.FileInfo(log).Length, 0)

        Dim delta = New PageClient().Click("btnSearch", "TQ12\", mode:="ED")
        Assert.Contains("ShowError('Error','Error On Load Repeater');", delta)
        Assert.Contains("Exception", IO.File.ReadAllText(log).Substring(CInt(before)))
    End Sub

End Class
