Imports System.IO
Imports System.Windows.Forms
Imports VoiceCallManager
Imports Xunit

<Collection("database")>
Public Class MainModuleTests
    <Fact>
    Public Sub TextHelpers()
        ' A leading 0 is replaced by 91, so the 11-digit input becomes 12 digits.
        Assert.Equal("919876543210", Add91("09876543210"))
        ' With no leading 0, 91 is simply put in front.
        Assert.Equal("9112345", Add91("12345"))
        ' Single quotes are doubled for use inside SQL literals.
        Assert.Equal("it''s", Rep("it's"))
        ' The CR and LF are removed and the text around them is joined.
        Assert.Equal("ab", RepSplChar("a" & vbCrLf & "b"))
    End Sub

    <Fact>
    Public Sub GenerateSMSSplitsAtTheLastSpaceAndNeverOverwrites()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(dir)
        ' The message is 300 characters: 150 a's, one space, 149 b's.
        Dim message As String = New String("a"c, 150) & " " & New String("b"c, 149)
        GenerateSMS(dir, "name", message)
        ' The first piece ends just before the last space that fits, and the second piece keeps
        ' that space.
        Assert.Equal(New String("a"c, 150), File.ReadAllText(dir & "name.txt"))
        Assert.Equal(" " & New String("b"c, 149), File.ReadAllText(dir & "name_1.txt"))
        ' name.txt and name_1.txt already exist, so the next free suffix, _2, is used.
        Generate(dir, "name", "third")
        Assert.Equal("third", File.ReadAllText(dir & "name_2.txt"))
        ' With no space to split at, the piece is the first 159 characters.
        Assert.Empty(Answering(Sub() GenerateSMS(dir, "solid", New String("c"c, 200))))
        ' 200 characters split as 159 and 41.
        Assert.Equal({New String("c"c, 159), New String("c"c, 41)}, {File.ReadAllText(dir & "solid.txt"), File.ReadAllText(dir & "solid_1.txt")})
    End Sub

    <Fact>
    Public Sub ListViewComparerOrdersByColumnWithAMissingSubItemFirst()
        ' Item c has no sub-item 1, which the comparer must handle.
        Dim a As New ListViewItem(New String() {"x", "b"}), b As New ListViewItem(New String() {"y", "a"}), c As New ListViewItem("z")
        Dim up As New ListViewComparer(1, SortOrder.Ascending), down As New ListViewComparer(1, SortOrder.Descending)
        ' Ascending on column 1, "a" sorts before "b".
        Assert.True(up.Compare(b, a) < 0)
        ' Descending reverses that order.
        Assert.True(down.Compare(a, b) < 0)
        ' A missing sub-item sorts before any text.
        Assert.True(up.Compare(c, b) < 0)
    End Sub

    <Fact>
    Public Sub FindNextNoAndFindName()
        TestDb.Open()
        ' An empty table yields 1.
        Assert.Equal(1, FindNextNo("outbox"))
        Exec("insert into outbox values(7,'1','p','a','Channel1',?,1,0)", CStr(Now))
        Exec("insert into outbox values(3,'1','p','a','Channel1',?,1,0)", CStr(Now))
        ' The result is the largest autono plus one (8), not the row count plus one (3) or the
        ' last insert plus one (4).
        Assert.Equal(8, FindNextNo("outbox"))
        Exec("insert into contactmaster values('Ann','Lee','919876543210','G',True)")
        Exec("insert into contactmaster values('Bob','','5550001','G',True)")
        ' A 10-digit lookup matches the stored number carrying 91. First and last names are joined
        ' by one space.
        Assert.Equal("Ann Lee", FindName("9876543210"))
        ' An empty last name leaves no trailing space.
        Assert.Equal("Bob", FindName("5550001"))
        ' An unknown number gives an empty string.
        Assert.Equal("", FindName("42"))
    End Sub

    <Fact>
    Public Sub RefreshCaptionCountsAllRowsAndTodaysApart()
        TestDb.Open()
        Dim older As String = CStr(Now.AddDays(-3))
        Exec("insert into outbox values(1,'1','p','a','Channel1',?,1,0)", CStr(Now))
        ' This older row counts in the outbox total but not in Today.
        Exec("insert into outbox values(2,'1','p','a','Channel1',?,1,0)", older)
        Exec("insert into fail values(1,'1','p','a','c','c',?,1,?,1,'r','d',0)", older, older)
        Exec("insert into schedule values(1,'1','p','a','Channel1',1,'1/1/2030','10:00:00 AM','UnProcessed')")
        ObjMDI = New MDIParent
        ' Writes the captions into the main window's controls without it being shown.
        RefreshCaption()
        Assert.Equal("Outbox (2)", ObjMDI.cmdoutbox.Text)
        Assert.Equal("Today (1)", ObjMDI.lblout.Text)
        Assert.Equal("Fail (1)", ObjMDI.cmdfailure.Text)
        ' The only fail row is old, so Today carries no count rather than "(0)".
        Assert.Equal("Today", ObjMDI.lblfail.Text)
        ' An empty inbox shows no count.
        Assert.Equal("Inbox", ObjMDI.cmdinbox.Text)
        Assert.Equal("Schedule (1)", ObjMDI.cmdschedule.Text)
    End Sub
End Class
