Imports AsProcessGet

''' <summary>The jobs of AsProcessGet, through its own form.</summary>
Public Class AsProcessGetTests
    Inherits FormTests

    ''' <summary>
    ''' The form comes from AsProcessGet's My.Forms, so every test acts on that program's default
    ''' instance inside this process.
    ''' </summary>
    ReadOnly Property Main As FormMain
        Get
            Return AsProcessGet.My.Forms.FormMain
        End Get
    End Property

    Function Rows() As List(Of ListViewItem)
        Return Main.ListView1.Items.Cast(Of ListViewItem).ToList()
    End Function

    ''' <summary>
    ''' The list fills through events, so Pump handles them for up to 5 s until a row appears; after
    ''' a timeout the later assertions fail on an empty list.
    ''' </summary>
    Sub ShowMain()
        Main.Show()
        Gui.Pump(5000, Function() Main.ListView1.Items.Count > 0)
    End Sub

    <Fact>
    Sub StartTakesItsBoundsAndFillsTheList()
        With AsProcessGet.My.Settings
            ' A left of -4000 puts the saved position far out of view; the other three values are
            ' the size that should survive.
            .FormMain_Left = -4000 : .FormMain_Top = 250 : .FormMain_Width = 800 : .FormMain_Height = 400
        End With
        ' The form raises one box about the saved position, and Yes is its answer; Gui.Boxes then
        ' holds exactly that box, which Single checks.
        Gui.Answer(DialogResult.Yes)
        ShowMain()
        Assert.Contains("-4000,250", Gui.Boxes.Single())
        ' After Yes the form sits at 300,300 while the saved 800 by 400 size is kept.
        Assert.Equal({300, 300, 800, 400}, {Main.Left, Main.Top, Main.Width, Main.Height})
        ' The test process's own row is found by its process ID in column 1, and column 0 shows
        ' its name, AsTests.
        Dim Own As ListViewItem = Rows().Single(Function(Row) Row.SubItems(1).Text = Process.GetCurrentProcess().Id.ToString())
        Assert.Equal("AsTests", Own.SubItems(0).Text)
        Assert.Matches("^ +[0-9,]+$", Own.SubItems(4).Text)
        ' Column 4 is a number with comma grouping, right-aligned with leading spaces to a fixed
        ' 14 characters.
        Assert.Equal(14, Own.SubItems(4).Text.Length)
        Assert.Equal("", Own.SubItems(5).Text)
    End Sub

    <Fact>
    Sub UpdateAndAutoResizeRefreshTheList()
        ShowMain()
        Dim Before As ListViewItem = Rows().First()
        Main.ButtonUpdate.PerformClick()
        ' The first row object is gone after Update, so the list is rebuilt from new items rather
        ' than updated in place.
        Assert.DoesNotContain(Before, Rows())
        ' Before auto resize the file column keeps a width of 200; checking the box resizes it to
        ' its content.
        Assert.Equal(200, Main.ListView1.Columns(2).Width)
        Main.CheckBoxAutoResizeColumn.Checked = True
        Assert.NotEqual(200, Main.ListView1.Columns(2).Width)
        Assert.Equal(Color.Honeydew, Main.ButtonUpdate.BackColor)
    End Sub

    <Fact>
    Sub ColumnClicksSortAndTurnTheDirection()
        ShowMain()
        ' Clicking column 1 orders the rows by ID as numbers, which CInt compares, so 9 comes
        ' before 10.
        Raise(Main.ListView1, "OnColumnClick", New ColumnClickEventArgs(1))
        Dim Ids As List(Of Integer) = Rows().Select(Function(Row) CInt(Row.SubItems(1).Text)).ToList()
        Assert.Equal(Ids.OrderBy(Function(Id) Id), Ids)
        Raise(Main.ListView1, "OnColumnClick", New ColumnClickEventArgs(2))
        Dim Files As List(Of String) = Rows().Select(Function(Row) Row.SubItems(2).Text).ToList()
        ' Range(1, Count - 1) pairs each row with the one before it. Equal neighbours pass, and a
        ' single row gives an empty range that passes.
        Assert.True(Enumerable.Range(1, Files.Count - 1).All(Function(n) String.Compare(Files(n - 1), Files(n)) <= 0))
        ' A second click on the same column turns the direction, so the same pairwise check now
        ' runs descending.
        Raise(Main.ListView1, "OnColumnClick", New ColumnClickEventArgs(2))
        Files = Rows().Select(Function(Row) Row.SubItems(2).Text).ToList()
        Assert.True(Enumerable.Range(1, Files.Count - 1).All(Function(n) String.Compare(Files(n - 1), Files(n)) >= 0))
    End Sub

    <Fact>
    Sub SwitchesAreReadAtStart()
        ' The child program is this test assembly, started with AsProcessGet's switches; /Bogus is
        ' not a known switch.
        Dim Output As String = Gui.RunChild("AsProcessGet", "/F", "/LogOut", "/Admin_CorsorName=Aya", "/Bogus")
        ' The unknown switch is named in quotes in a message box, which the child answers and
        ' prints as a BOX line.
        Assert.Contains("'/Bogus'", Output)
        Assert.Contains("TITLE AsTests.exe  Ver 0.79 ", Output)
        ' Child.Run set the left to 50, so 300,300 shows that /F put the form back there.
        Assert.Contains("POSITION 300,300", Output)
        Assert.Contains("CURSOR Aya True", Output)
        Assert.Contains("FormMain.FormMain_Load", Gui.DesktopFile("AsTests_LogOut"))
        ' Reload reads the user settings the child saved, which proves the /Admin_ switch was
        ' written to disk and not only held in memory.
        AsProcessGet.My.Settings.Reload()
        Assert.Equal("Aya", AsProcessGet.My.Settings.CorsorName)

        Output = Gui.RunChild("AsProcessGet", "/H")
        Assert.Contains("/FormPositionReset", Output)
        ' /H prints the switch list and ends the child before Child.Run reaches its TITLE line.
        Assert.DoesNotContain("TITLE", Output)

        ' Typed at a console, the program's name holds no folder.
        Assert.Contains("TITLE AsTests.exe  Ver 0.79 ", Gui.RunChildAs("AsTests.exe", "AsProcessGet"))
    End Sub

    <Fact>
    Sub CloseKeepsAutoResizeAndEndsAndMovesAreKept()
        Dim Output As String = Gui.RunChild("AsProcessGet.Close")
        ' No NOT ENDED means the Close click ended the child.
        Assert.DoesNotContain("NOT ENDED", Output)
        AsProcessGet.My.Settings.Reload()
        ' The child flipped the box from its default, so finding the reloaded value in CHECKED
        ' shows Close saved the flipped state.
        Assert.Contains("CHECKED " & AsProcessGet.My.Settings.AutoResizeColumn, Output)

        ShowMain()
        Main.Left = 321 : Main.Top = 123 : Main.Width = 765 : Main.Height = 432
        ' OnResizeEnd is where the form saves its bounds; the Reload below proves they reached the
        ' settings file.
        Raise(Main, "OnResizeEnd", EventArgs.Empty)
        AsProcessGet.My.Settings.Reload()
        With AsProcessGet.My.Settings
            Assert.Equal({321, 123, 765, 432}, {.FormMain_Left, .FormMain_Top, .FormMain_Width, .FormMain_Height})
        End With
    End Sub

End Class

''' <summary>How the list's comparer orders two rows.</summary>
Public Class ListViewItemComparerTests

    Shared Function Row(ParamArray Cells() As String) As ListViewItem
        Return New ListViewItem(Cells)
    End Function

    <Fact>
    Sub SameColumnTurnsTheDirectionANewColumnKeepsItNoneStays()
        Dim Sorter As New ListViewItemComparer()
        Sorter.Column = 0
        ' Setting column 0 on a fresh comparer already turns the order to Descending, as a repeat
        ' of the same column does.
        Assert.Equal(SortOrder.Descending, Sorter.Order)
        Sorter.Column = 1
        ' Moving to a different column keeps the current direction.
        Assert.Equal(SortOrder.Descending, Sorter.Order)
        Sorter.Column = 1
        ' Setting the same column again turns Descending into Ascending.
        Assert.Equal(SortOrder.Ascending, Sorter.Order)
        ' With None set, a repeated column leaves the order at None, and Compare then returns 0
        ' whatever the cells hold: "b" against "a" gives 0.
        Sorter.Order = SortOrder.None
        Sorter.Column = 1
        Assert.Equal(SortOrder.None, Sorter.Order)
        Assert.Equal(0, Sorter.Compare(Row("a", "b"), Row("a", "a")))
    End Sub

    <Fact>
    Sub ModesCompareNumbersDatesAndTextAndDescendingReverses()
        ' In Integer mode "9" sorts before "10", where text order would put "10" first.
        Assert.True(New ListViewItemComparer(0, SortOrder.Ascending, ListViewItemComparer.ComparerMode.Integer).Compare(Row("9"), Row("10")) < 0)
        ' In DateTime mode 2024/02/01 comes after 2023/12/31, compared as dates.
        Assert.True(New ListViewItemComparer(0, SortOrder.Ascending, ListViewItemComparer.ComparerMode.DateTime).Compare(Row("2024/02/01"), Row("2023/12/31")) > 0)
        ' Descending flips the sign, so "a" against "b" gives a positive result.
        Assert.True(New ListViewItemComparer(0, SortOrder.Descending, ListViewItemComparer.ComparerMode.String).Compare(Row("a"), Row("b")) > 0)
        ' ColumnModes gives each column its own mode by index, so column 1 is compared as an
        ' integer.
        Dim Sorter As New ListViewItemComparer() With {.ColumnModes = {ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.Integer}}
        Sorter.Column = 1
        ' Only column 1 is compared here: "9" against "10" as integers gives less than zero, where
        ' text order would give more.
        Assert.True(Sorter.Compare(Row("x", "9"), Row("y", "10")) < 0)
    End Sub

End Class
