''' <summary>
''' Checks rule storage and list sorting. Saving writes ScanningRules.xml beside the assembly and
''' LoadedList reads it back. ListViewComparer orders rows by a chosen column as numbers, then
''' dates, then text, and Descending reverses each result.
''' </summary>
Public Class RuleTests
    <Fact>
    Public Sub SavedRulesAreInTheFileAndLoaded()
        Dim rules As New Dictionary(Of String, ScanRule)
        rules.Add("Show", New ScanRule("Show", "show,720p", "1080p", "TV", "Show S[ss]E[ee]"))
        ScanningRules.Save(rules)

        ' Phrases are stored as one comma-joined string and split into an array when loaded.
        Dim file As String = Path.Combine(Path.GetDirectoryName(GetType(ScanRule).Assembly.Location), "ScanningRules.xml")
        Assert.Contains("<ScanPhrases>show,720p</ScanPhrases>", IO.File.ReadAllText(file))
        Dim loaded As ScanRule = ScanningRules.LoadedList("Show")
        Assert.Equal({"show", "720p"}, loaded.ScanPhrases)
        Assert.Equal("1080p", loaded.Exception)
        Assert.Equal("TV", loaded.DestinationSubFolder)
        Assert.Equal("Show S[ss]E[ee]", loaded.CustomFileNamePattern)
    End Sub

    <Fact>
    Public Sub ComparerOrdersNumbersDatesThenTextAndDescendingReverses()
        Dim ascending As New ListViewComparer(0, SortOrder.Ascending)
        ' 9 comes before 10, which shows numeric order; as text, 10 would come first.
        Assert.True(ascending.Compare(New ListViewItem("9"), New ListViewItem("10")) < 0)
        ' As text, 2 January would follow 1 February, so these values are compared as dates.
        Assert.True(ascending.Compare(New ListViewItem("2 January 2024"), New ListViewItem("1 February 2024")) < 0)
        Assert.True(ascending.Compare(New ListViewItem("b"), New ListViewItem("a")) > 0)

        Dim descending As New ListViewComparer(0, SortOrder.Descending)
        Assert.True(descending.Compare(New ListViewItem("9"), New ListViewItem("10")) > 0)
        Assert.True(descending.Compare(New ListViewItem("2 January 2024"), New ListViewItem("1 February 2024")) > 0)
        Assert.True(descending.Compare(New ListViewItem("b"), New ListViewItem("a")) < 0)

        Dim secondColumn As New ListViewComparer(1, SortOrder.Ascending)
        ' The first item has no column 1 and sorts before one that has it.
        Assert.True(secondColumn.Compare(New ListViewItem("x"), New ListViewItem({"y", "a"})) < 0)
    End Sub
End Class
