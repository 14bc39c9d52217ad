Imports DevExpress.XtraGrid.Views.Grid

Public Class LookupTests
    ''' <summary>
    ''' Item texts of the list in the order shown, joined by commas.
    ''' </summary>
    Private Shared Function Items(f As GridHelpGALBEVIK) As String
        Return String.Join(",", f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    <Fact>
    Public Sub GridHelp_PreselectsFiltersAndPicks()
        Dim seen = ""
        Dim gh As New GridHelp With {.ValueMultiselect = False}
        ' Runs inside the dialog that gh.Run below shows, recording the preselected row's Tag and
        ' the first column header.
        WhenShown(Of GridHelp)(Sub(f)
                                   seen = f.ListView1.SelectedItems(0).Tag & "|" & f.ListView1.Columns(0).Text
                                   ' Delete clears the filter and shows every row again
                                   CallPrivate(f, "SelectLOV_Fendario", New KeyPressEventArgs("B"c))
                                   CallPrivate(f.ListView1, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                                   seen &= "|" & f.lFind.Text & "|" & Items(f)
                                   ' Typing G, A and M leaves only Gamma.
                                   For Each c In "GAM" : CallPrivate(f, "SelectLOV_Fendario", New KeyPressEventArgs(c)) : Next
                                   seen &= "|" & Items(f)
                                   f.bOK.PerformClick()
                               End Sub)
        Assert.True(gh.Run("DE", "Lager", 2, Table(), "", 0, 0, 200, 800, 0, 0, 140))
        ' Expected: preselected ID 2, first header Kurztext, an empty filter with all three rows
        ' after Delete, then Gamma alone.
        Assert.Equal("2|Kurztext||Alpha,Beta,Gamma|Gamma", seen)
        ' OK takes the remaining row's ID, its KURZ text as Value and its LANG text as ValueLong.
        Assert.Equal("3|Gamma|dritter", gh.ValueID & "|" & gh.Value & "|" & gh.ValueLong)
        ' ValueModel comes back as six integers separated by semicolons, of which the third and
        ' fourth may be negative.
        Assert.Matches("^\d+;\d+;-?\d+;-?\d+;\d+;\d+$", gh.ValueModel)
    End Sub

    <Fact>
    Public Sub GridHelp_MultiSelectCancelAndLayoutReset()
        Dim gh As New GridHelp With {.ValueMultiselect = True}
        WhenShown(Of GridHelp)(Sub(f) f.bOK.PerformClick())
        ' With multiselect, the preset "3,1" selects both rows, and the result lists IDs and texts
        ' in row order: 1,3 and Alpha,Gamma.
        Assert.True(gh.Run("GB", "Lager", "3,1", Table()))
        Assert.Equal("1,3", gh.ValueID)
        Assert.Equal("Alpha,Gamma", gh.Value)

        gh = New GridHelp
        WhenShown(Of GridHelp)(Sub(f)
                                   f.SetDefaultSizeAndPositionToolStripMenuItem.PerformClick()
                                   f.bCancel.PerformClick()
                               End Sub)
        Assert.False(gh.Run("DE", "Lager", "", Table(), "300;400;0;0;50;50"))
        ' After the layout reset, the cancelled dialog returns False but still sets ValueModel to
        ' DELETE instead of the layout string passed in.
        Assert.Equal("DELETE", gh.ValueModel)
    End Sub

    <Fact>
    Public Sub GridHelp_ColumnClickSortsAscendingThenDescending()
        Dim order As New List(Of String)
        Dim gh As New GridHelp
        WhenShown(Of GridHelp)(Sub(f)
                                   For i = 1 To 3
                                       ' Clicks column 1 three times; its header Langtext gains ▲
                                       ' or ▼ for the current direction.
                                       CallPrivate(f.ListView1, "OnColumnClick", New ColumnClickEventArgs(1))
                                       order.Add(Items(f) & " " & f.ListView1.Columns(1).Text)
                                   Next
                                   f.bCancel.PerformClick()
                               End Sub)
        Dim dt = Table()
        dt.Rows(0)("LANG") = "b" : dt.Rows(1)("LANG") = "c" : dt.Rows(2)("LANG") = "a"
        gh.Run("DE", "Lager", "", dt)
        ' With LANG set to b, c, a, ascending order gives a, b, c, which is Gamma, Alpha, Beta,
        ' and each click flips the direction.
        Assert.Equal({"Gamma,Alpha,Beta Langtext ▲", "Beta,Alpha,Gamma Langtext ▼", "Gamma,Alpha,Beta Langtext ▲"}, order)
    End Sub

    <Fact>
    Public Sub RibbonLookup_PreselectsFiltersAndPicks()
        ' A plain form that is never shown, passed to Run as the host.
        Dim host As New Form
        Dim r As New GridHelpGALBEVIKRibbon With {.ValueMultiselect = False}
        WhenShown(Of GridHelpGALBEVIKRibbon)(Sub(f) f.bbiOk.PerformClick())
        Assert.True(r.Run(host, "Lager", "2", Table(), ""))
        ' The preset ID "2" selects Beta, and OK returns it with its LANG text.
        Assert.Equal("2|Beta|zweiter", r.ValueID & "|" & r.Value & "|" & r.ValueLong)

        r = New GridHelpGALBEVIKRibbon With {.ValueMultiselect = True}
        WhenShown(Of GridHelpGALBEVIKRibbon)(Sub(f) f.bbiOk.PerformClick())
        Assert.True(r.Run(host, "Lager", "3,1", Table(), ""))
        Assert.Equal("1,3", r.ValueID)

        r = New GridHelpGALBEVIKRibbon
        WhenShown(Of GridHelpGALBEVIKRibbon)(Sub(f)
                                                 Dim gv = CType(f.ucGrid.Grid.MainView, GridView)
                                                 ' The find filter "gam" leaves Gamma as the row that
                                                 ' OK takes, so matching ignores case.
                                                 gv.ApplyFindFilter("gam")
                                                 f.bbiOk.PerformClick()
                                             End Sub)
        Assert.True(r.Run(host, "Lager", "", Table(), ""))
        Assert.Equal("3|Gamma", r.ValueID & "|" & r.Value)

        r = New GridHelpGALBEVIKRibbon
        WhenShown(Of GridHelpGALBEVIKRibbon)(Sub(f) f.bbiAbbrechen.PerformClick())
        ' Cancel makes Run return False even when a row is preselected.
        Assert.False(r.Run(host, "Lager", "2", Table(), ""))
    End Sub
End Class
