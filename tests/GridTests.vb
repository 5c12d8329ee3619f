''' <summary>
''' Checks how Main turns a point file into a Surfer 6 grid, and how it loads a grid of Ts values
''' and shows it as a colour map, a property grid and a table. Each test writes its input files in a
''' fresh folder, drives the toolbar buttons through Answering, and reads back the written grid or
''' what the controls show.
''' </summary>
Public Class GridTests
    ' Six points over x = 0, 10 and y = 0, 5, 10, y varying fastest.
    Private Shared ReadOnly Puntos() As String = {"6", "0,0,1", "0,5,2", "0,10,3", "10,0,4", "10,5,5", "10,10,6"}

    ''' <summary>
    ''' Reads 4 chars, two Int16s and six Doubles, the 56-byte header, followed by the six Singles
    ''' of a 2 by 3 grid.
    ''' </summary>
    Private Shared Function ReadGrid(ByVal p As String) As Object()
        Using r As New BinaryReader(File.OpenRead(p))
            Return {New String(r.ReadChars(4)), r.ReadInt16(), r.ReadInt16(), r.ReadDouble(), r.ReadDouble(), r.ReadDouble(), r.ReadDouble(),
                    r.ReadDouble(), r.ReadDouble(), r.ReadSingle(), r.ReadSingle(), r.ReadSingle(), r.ReadSingle(), r.ReadSingle(), r.ReadSingle()}
        End Using
    End Function

    <Fact>
    Sub CreateGridPutsEachZAtItsNode()
        Dim dir As String = NewFolder(), grd As String = Path.Combine(dir, "malla.grd")
        Dim f As Main = OpenMain()
        ' The dialogs come in this order: point file, Nx and Ny, save path. The points come in
        ' with y fastest and are stored with x fastest, so (10, 0) with Z 4 comes second; Zlo 1
        ' and Zhi 6 are the smallest and largest Z.
        Answering(AddressOf f.ToolStripButtonCrearMalla.PerformClick,
                  ChooseFile(WriteText(dir, "puntos.txt", Puntos)), AnswerGrid("2", "3"), ChooseFile(grd))
        ' Rows from y = 0 upward, x varying fastest.
        Assert.Equal(New Object() {"DSBB", 2S, 3S, 0.0, 10.0, 0.0, 10.0, 1.0, 6.0, 1.0F, 4.0F, 2.0F, 5.0F, 3.0F, 6.0F}, ReadGrid(grd))
        f.Close()
    End Sub

    <Fact>
    Sub GridDialogKeepsOldValuesRefusesOtherDimensionsAndCancels()
        Dim dir As String = NewFolder(), txt As String = WriteText(dir, "puntos.txt", Puntos)
        Dim f As Main = OpenMain()
        ' These values are set on the default DialogGrid instance, so they are the old values that
        ' invalid entries fall back to.
        Global.SiteEffects.My.MyProject.Forms.DialogGrid.Nx = 2
        Global.SiteEffects.My.MyProject.Forms.DialogGrid.Ny = 3
        ' An empty or non-numeric entry keeps the previous value.
        Answering(AddressOf f.ToolStripButtonCrearMalla.PerformClick,
                  ChooseFile(txt), AnswerGrid("", "tres"), ChooseFile(Path.Combine(dir, "a.grd")))
        ' Skip(1).Take(2) picks Nx and Ny out of the header.
        Assert.Equal(New Object() {2S, 3S}, ReadGrid(Path.Combine(dir, "a.grd")).Skip(1).Take(2).ToArray())
        ' Nx by Ny unlike the point count: an error and no save dialog.
        Dim titles As New List(Of String)
        ' 3 × 3 = 9 nodes do not match the 6 points.
        Answering(AddressOf f.ToolStripButtonCrearMalla.PerformClick, ChooseFile(txt), AnswerGrid("3", "3"), Dismiss(titles))
        Assert.Equal({"Error"}, titles)
        ' Cancel: nothing more is asked.
        Answering(AddressOf f.ToolStripButtonCrearMalla.PerformClick, ChooseFile(txt), Sub(d) CType(d, DialogGrid).Cancel_Button.PerformClick())
        ' Only the first run wrote a grid; the refused run and the cancelled run wrote none.
        Assert.Equal({"a.grd", "puntos.txt"}, Directory.GetFiles(dir).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        f.Close()
    End Sub

    <Fact>
    Sub LoadGridShowsPathColourMapAndProperties()
        Dim dir As String = NewFolder()
        ' 3 by 2 nodes over a 10 by 10 square: Ts 0 at (0, 0), 5 at (10, 10).
        Dim grd As String = WriteGrid(dir, "ts.grd", 3, 2, 0, 10, 0, 10, 0, 1, 2, 3, 4, 5)
        Dim f As Main = OpenMain()
        Answering(AddressOf f.ToolStripButtonCargarMalla.PerformClick, ChooseFile(grd))
        Assert.Equal(grd, f.ToolStripTextBoxIsoperiodos.Text)
        Dim malla As Object = f.PropertyGridMalla.SelectedObject
        ' Late binding reads the loaded grid's properties; Ancho and Alto are both 10 - 0.
        Assert.Equal({3, 2, 10.0, 10.0}, New Object() {malla.Nx, malla.Ny, malla.Ancho, malla.Alto})
        Dim pb As PictureBox = f.PictureBoxIsoPeriodos
        Using shown As New Bitmap(pb.Width, pb.Height)
            pb.DrawToBitmap(shown, New Rectangle(0, 0, pb.Width, pb.Height))
            Dim h As Int32 = pb.ClientSize.Height
            ' The map is as wide as high: low Ts bottom left, high Ts top right, white beyond.
            Assert.Equal(Color.Blue.ToArgb(), shown.GetPixel(3, h - 3).ToArgb())
            Assert.Equal(Color.Red.ToArgb(), shown.GetPixel(h - 3, 3).ToArgb())
            Assert.Equal(Color.White.ToArgb(), shown.GetPixel(h + 6, h \ 2).ToArgb())
        End Using
        f.Close()
    End Sub

    <Fact>
    Sub TableShowsTheLoadedGridsNodesAndSwitchesBack()
        Dim dir As String = NewFolder()
        Dim f As Main = OpenMain()
        ' Loading b.grd after a.grd must replace a's nodes in the table.
        Answering(AddressOf f.ToolStripButtonCargarMalla.PerformClick, ChooseFile(WriteGrid(dir, "a.grd", 2, 2, 0, 1, 0, 1, 9, 9, 9, 9)))
        Answering(AddressOf f.ToolStripButtonCargarMalla.PerformClick, ChooseFile(WriteGrid(dir, "b.grd", 3, 2, 0, 20, 0, 10, 0, 1, 2, 3, 4, 5.123)))
        Dim rows = f.DataGridViewTs.Rows.Cast(Of DataGridViewRow).Select(Function(r) $"{r.Cells(0).Value} {r.Cells(1).Value} {r.Cells(2).Value}")
        ' Rows run over x, then y within each x; with 3 nodes over 0..20 the spacing is 10. Z
        ' 5.123 shows with two decimals as 5.12.
        Assert.Equal({"0 0 0", "0 10 3", "10 0 1", "10 10 4", "20 0 2", "20 10 5.12"}, rows)
        Dim panel As Control.ControlCollection = f.SplitContainer4.Panel1.Controls
        ' Child index 0 is the front of the panel, so each press brings the other view to the
        ' front.
        f.ToolStripButtonSwitch.PerformClick()
        Assert.Equal(0, panel.GetChildIndex(f.DataGridViewTs))
        f.ToolStripButtonSwitch.PerformClick()
        Assert.Equal(0, panel.GetChildIndex(f.PictureBoxIsoPeriodos))
        f.Close()
    End Sub
End Class
