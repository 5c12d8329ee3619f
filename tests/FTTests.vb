''' <summary>
''' Checks how Main collects structural periods and acceleration levels, loads FT files and writes
''' the binary FT file. Each test opens Main, clicks its controls and answers the dialogs those
''' clicks open, in the order they come up. It then reads list boxes, group box titles, the graph's
''' curves or the written file. MainWithFTs builds the shared starting state of three periods, two
''' levels and three loaded FTs. Each FT's factors encode its FT number, level and period, so every
''' value written to the file shows where it came from.
''' </summary>
Public Class FTTests
    ''' <summary>
    ''' Turns a list box's items into strings, so they can be compared with an array literal in one
    ''' assertion.
    ''' </summary>
    Private Shared Function Items(ByVal l As ListBox) As String()
        Return l.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray()
    End Function

    <Fact>
    Sub PeriodsAddByButtonEnterAndFileThenDeleteAndClear()
        Dim dir As String = NewFolder()
        Dim f As Main = OpenMain()
        f.TextBoxPerEst.Text = "0.5" : f.ButtonAddPerEst.PerformClick()
        ' A period that is no number is refused, and not listed.
        f.TextBoxPerEst.Text = "x" : Assert.Throws(Of InvalidCastException)(AddressOf f.ButtonAddPerEst.PerformClick)
        ' PressEnter calls the protected OnKeyPress with character 13 through reflection, so the
        ' text box's Enter handling adds 1.5 as a click would.
        f.TextBoxPerEst.Text = "1.5" : PressEnter(f.TextBoxPerEst)
        ' A second click after Enter must add nothing: the expected list holds 1.5 only once.
        f.ButtonAddPerEst.PerformClick()
        ' The file's lines, 2 and 3, are appended after the typed periods.
        Answering(AddressOf f.ButtonLoadPerFile.PerformClick, ChooseFile(WriteText(dir, "periodos.dat", "2", "3")))
        Assert.Equal({"0.5", "1.5", "2", "3"}, Items(f.ListBoxTEst))
        ' The group box title carries the count of listed periods in parentheses.
        Assert.Equal("T Estruct. (4)", f.GroupBoxPer.Text)
        ' Index 1 is 1.5; only that item goes, and the count drops from 4 to 3.
        f.ListBoxTEst.SelectedIndex = 1 : f.ButtonDelPer.PerformClick()
        Assert.Equal({"0.5", "2", "3"}, Items(f.ListBoxTEst))
        Assert.Equal("T Estruct. (3)", f.GroupBoxPer.Text)
        ' The clear button empties the whole list, not just the selected item.
        f.ListBoxTEst.SelectedIndex = 0 : f.ButtonSupPer.PerformClick()
        Assert.Empty(f.ListBoxTEst.Items)
        Assert.Equal("T Estruct. (0)", f.GroupBoxPer.Text)
        f.Close()
    End Sub

    <Fact>
    Sub AccelerationLevelsAddByButtonEnterAndFileThenDeleteAndClear()
        Dim dir As String = NewFolder()
        Dim f As Main = OpenMain()
        f.TextBoxAcel.Text = "0.1" : f.ButtonAddAcel.PerformClick()
        ' As with periods, text that is not a number throws and lists nothing.
        f.TextBoxAcel.Text = "x" : Assert.Throws(Of InvalidCastException)(AddressOf f.ButtonAddAcel.PerformClick)
        f.TextBoxAcel.Text = "0.2" : PressEnter(f.TextBoxAcel)
        ' As with periods, the expected list shows 0.2 only once.
        f.ButtonAddAcel.PerformClick()
        Answering(AddressOf f.ButtonLoadAcelFile.PerformClick, ChooseFile(WriteText(dir, "acel.dat", "0.3")))
        Assert.Equal({"0.1", "0.2", "0.3"}, Items(f.ListBoxAcel))
        f.ListBoxAcel.SelectedIndex = 0 : f.ButtonDelAcel.PerformClick()
        Assert.Equal({"0.2", "0.3"}, Items(f.ListBoxAcel))
        Assert.Equal("Niveles Acel (2)", f.GroupBoxAcel.Text)
        f.ListBoxAcel.SelectedIndex = 0 : f.ButtonSupAcel.PerformClick()
        Assert.Empty(f.ListBoxAcel.Items)
        Assert.Equal("Niveles Acel (0)", f.GroupBoxAcel.Text)
        f.Close()
    End Sub

    <Fact>
    Sub FTGroupIsEnabledOnlyWhileBothListsHaveItems()
        Dim f As Main = OpenMain()
        f.TextBoxPerEst.Text = "0.5" : f.ButtonAddPerEst.PerformClick()
        ' With periods but no levels, the FT group stays disabled.
        Assert.False(f.GroupBoxFT.Enabled)
        f.TextBoxAcel.Text = "0.1" : f.ButtonAddAcel.PerformClick()
        Assert.True(f.GroupBoxFT.Enabled)
        ' Emptying either list disables the group again.
        f.ButtonSupPer.PerformClick()
        Assert.False(f.GroupBoxFT.Enabled)
        f.TextBoxPerEst.Text = "0.5" : f.ButtonAddPerEst.PerformClick()
        Assert.True(f.GroupBoxFT.Enabled)
        f.ButtonSupAcel.PerformClick()
        Assert.False(f.GroupBoxFT.Enabled)
        f.Close()
    End Sub

    ''' <summary>Main with periods 0.1, 0.5, 1.0, levels 0.1, 0.2 and FTs of Ts 0.5, 1.0, 2.0 loaded from dir.</summary>
    Private Shared Function MainWithFTs(ByVal dir As String) As Main
        Dim f As Main = OpenMain()
        ' Period 1 is typed as "1" and is later written back as the Double 1.0.
        For Each t As String In {"0.1", "0.5", "1"}
            f.TextBoxPerEst.Text = t : f.ButtonAddPerEst.PerformClick()
        Next
        For Each a As String In {"0.1", "0.2"}
            f.TextBoxAcel.Text = a : f.ButtonAddAcel.PerformClick()
        Next
        ' FT n has factors n.11, n.12, n.13 at level 0.1 and n.21, n.22, n.23 at level 0.2.
        WriteText(dir, "a.fts", "0.5", "1.11,1.21", "1.12,1.22", "1.13,1.23")
        ' Text after the Ts on the first line does not stop the file from loading; the test at 340
        ' still expects Ts 1.
        WriteText(dir, "b.fts", "1.0,sitio b", "2.11,2.21", "2.12,2.22", "2.13,2.23")
        WriteText(dir, "c.fts", "2.0", "3.11,3.21", "3.12,3.22", "3.13,3.23")
        ' One dialog picks all three files: it goes to dir, then takes the three quoted names in a
        ' single Open.
        Answering(AddressOf f.ButtonCargaFT.PerformClick, ChooseFiles(dir, "a.fts", "b.fts", "c.fts"))
        Return f
    End Function

    <Fact>
    Sub LoadedFTsListDrawAndGoAway()
        Dim f As Main = MainWithFTs(NewFolder())
        Assert.Equal({"a.fts", "b.fts", "c.fts"}, Items(f.ListBoxFTs))
        ' b.fts holds Ts 1.0, shown as "1", and selecting it draws one curve per acceleration
        ' level.
        f.ListBoxFTs.SelectedIndex = 1
        Assert.Equal("1", f.TextBoxTs.Text)
        Dim curves = f.GrFT.GraphPane.CurveList
        Assert.Equal({"Amax Roca 0.1", "Amax Roca 0.2"}, curves.Select(Function(c) c.Label.Text))
        ' Curve 1 is level 0.2, with one point per period: period 0.1 has factor 2.21, 0.5 has
        ' 2.22 and 1 has 2.23.
        Assert.Equal({"0.1 2.21", "0.5 2.22", "1 2.23"}, Enumerable.Range(0, 3).Select(Function(k) $"{curves(1).Points(k).X} {curves(1).Points(k).Y}"))
        ' Remove takes out only the selected FT; Delete then empties the list.
        f.ButtonRemFT.PerformClick()
        Assert.Equal({"a.fts", "c.fts"}, Items(f.ListBoxFTs))
        f.ListBoxFTs.SelectedIndex = 0 : f.ButtonDelFT.PerformClick()
        Assert.Empty(f.ListBoxFTs.Items)
        f.Close()
    End Sub

    <Fact>
    Sub GenerateWritesTheNearestFTForEachNodesOwnTs()
        Dim dir As String = NewFolder()
        Dim f As Main = MainWithFTs(dir)
        ' Nodes, x varying fastest: Ts 0.4 (a), 1.4 (b), 1.6 (c), -1 (none), 0.9 (b), 2.5 (c).
        Answering(AddressOf f.ToolStripButtonCargarMalla.PerformClick, ChooseFile(WriteGrid(dir, "ts.grd", 3, 2, 0, 10, 0, 10, 0.4, 1.4, 1.6, -1, 0.9, 2.5)))
        Dim shown As Boolean
        ' shown is recomputed on every status change, so it ends true only if the last change set
        ' that text while the bar was visible.
        AddHandler f.StatusLabel.TextChanged, Sub() shown = f.ProgressBar.Visible And f.StatusLabel.Text = "Generando archivo FT binario..."
        Answering(AddressOf f.ButtonGeneraFT.PerformClick, ChooseFile(Path.Combine(dir, "salida.ft")))
        Assert.True(shown)
        ' After generation the panels are enabled again and the bar is hidden.
        Assert.True(f.SplitContainer1.Enabled)
        Assert.False(f.ProgressBar.Visible)
        Using r As New BinaryReader(File.OpenRead(Path.Combine(dir, "salida.ft")))
            ' The header holds n = 1, 2 levels and 3 periods, then the level values followed by
            ' the period values.
            Assert.Equal({1, 2, 3}, {r.ReadInt32(), r.ReadInt32(), r.ReadInt32()})
            Assert.Equal({0.1, 0.2, 0.1, 0.5, 1.0}, Enumerable.Range(0, 5).Select(Function(k) r.ReadDouble()))
            ' Each node gets n × levels × periods = 1 × 2 × 3 = 6 Singles, level outer and period
            ' fastest; 0 marks the node with Ts -1, whose record is all zeros.
            For Each ft As Int32 In {1, 2, 3, 0, 2, 3}
                Dim n As Int32 = ft
                ' For FT 2 and v = 13 this gives CSng(2.13), the Single that was written.
                Dim expected = {11, 12, 13, 21, 22, 23}.Select(Function(v) If(n = 0, 0.0F, CSng(n + v / 100)))
                Assert.Equal(expected, Enumerable.Range(0, 6).Select(Function(k) r.ReadSingle()))
            Next
            ' The file ends right after the sixth record, so there is exactly one record per node.
            Assert.Equal(r.BaseStream.Length, r.BaseStream.Position)
        End Using
        ' Deleting period 0.5 drops its factors from the loaded FTs.
        f.ListBoxTEst.SelectedIndex = 1 : f.ButtonDelPer.PerformClick()
        Answering(AddressOf f.ButtonGeneraFT.PerformClick, ChooseFile(Path.Combine(dir, "sin05.ft")))
        Using r As New BinaryReader(File.OpenRead(Path.Combine(dir, "sin05.ft")))
            ' This skips the 12-byte Int32 header and four Doubles, two levels and the two periods
            ' left, to reach node 1, which uses FT a.
            r.BaseStream.Position = 12 + 4 * 8
            Assert.Equal({1.11F, 1.13F, 1.21F, 1.23F}, Enumerable.Range(0, 4).Select(Function(k) r.ReadSingle()))
        End Using
        ' The loaded FTs hold nothing for a new level, so they go; with no FT, nothing is generated.
        f.TextBoxAcel.Text = "0.3" : f.ButtonAddAcel.PerformClick()
        Assert.Empty(f.ListBoxFTs.Items)
        Dim titles As New List(Of String)
        ' Instead of a save dialog, a message titled Error comes up; Answering also checks that
        ' exactly this one form appeared.
        Answering(AddressOf f.ButtonGeneraFT.PerformClick, Dismiss(titles))
        Assert.Equal({"Error"}, titles)
        f.Close()
    End Sub
End Class
