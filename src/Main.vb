' Builds a binary site-effects file from three inputs: a Surfer grid of site periods (Ts),
' user-defined lists of acceleration levels and structural periods, and spectral transfer-function
' (FT) files with one factor per level and period. Each grid node takes the factors of the loaded
' FT whose Ts is nearest to the Ts stored at that node, via FTACA, SacaTsACA and
' seleccionarCercano. Acel and Periodos fix the shape of every FT's b array, so they must be set
' before FTs are loaded; adding a level or period clears the loaded FTs, while deleting one trims
' them through QuitaDeFTs. ArchFT and ListBoxFTs are kept index-parallel throughout. A separate
' path turns an XYZ text file into a new grid and saves it.
Imports WELTEZO.FileTypes
Imports Crisis.Graph2
Imports Crisis.Geometry
Imports WELTEZO.SiteEffects
Imports System.Windows.Forms

Public Class Main
    ''' <summary>
    ''' Grid of Ts values addressed by one-based node indices 1..Nx and 1..Ny; generation and
    ''' SacaTsACA both need it loaded.
    ''' </summary>
    Private MallaPeriodos As ModGRN
    ''' <summary>
    ''' Renderer whose BM the Paint handler copies; DibujaPic replaces it whenever a grid is loaded.
    ''' </summary>
    Private GPic As New GraficaWELTEZO
    ''' <summary>
    ''' Path of the same file MallaPeriodos was read from; SacaTsACA reopens it to read raw Ts
    ''' values by byte offset.
    ''' </summary>
    Private TsFile As String
    Private TsList As List(Of Double)

    ''' <summary>
    ''' Loaded FTs, in the same order as the items of ListBoxFTs, so a list index selects the
    ''' matching FT.
    ''' </summary>
    Private ArchFT As New List(Of FT)
    Private Acel As New List(Of Double)
    ''' <summary>
    ''' Kept equal to Acel.Count after each change; LeeFT and QuitaDeFTs size b from it.
    ''' </summary>
    Private NumAcel As Int32
    Private Periodos As New List(Of Double)
    ''' <summary>
    ''' Kept equal to Periodos.Count; sizes b's second dimension.
    ''' </summary>
    Private NumPer As Int32

    ''' <summary>
    ''' True while the picture box is in front of the grid table.
    ''' </summary>
    Private PBView As Boolean = True

    ''' <summary>
    ''' Appends one table row per node, Nx*Ny rows in all, with j varying fastest; the caller clears
    ''' old rows first, and DoEvents keeps the progress bar painting during long grids.
    ''' </summary>
    Private Sub FillTsList()
        With Me.ProgressBar
            .Visible = True
            .Maximum = MallaPeriodos.Nx * MallaPeriodos.Ny
            .Step = 1
            .Value = 0
        End With
        StatusLabel.Visible = True
        StatusLabel.Text = "Listando valores de la malla..."
        For i As Int32 = 1 To MallaPeriodos.Nx
            For j As Int32 = 1 To MallaPeriodos.Ny
                Dim z As Double = MallaPeriodos.GetZ(i, j)
                DataGridViewTs.Rows.Add()
                DataGridViewTs(TVal.Index, DataGridViewTs.Rows.Count - 1).Value = Math.Round(z, 2)
                Dim Coord As PointType = MallaPeriodos.GetCoordinates(i, j)
                DataGridViewTs(YVal.Index, DataGridViewTs.Rows.Count - 1).Value = Math.Round(Coord.y, 4)
                DataGridViewTs(XVal.Index, DataGridViewTs.Rows.Count - 1).Value = Math.Round(Coord.x, 4)
                ProgressBar.PerformStep()
                Application.DoEvents()
            Next
        Next
        ProgressBar.Visible = False
        StatusLabel.Visible = False
    End Sub
    Private Sub DibujaPic()
        ' Width is scaled from the box height to keep the grid's aspect ratio, e.g. height 400
        ' with Ancho 2 and Alto 1 gives 800.
        GPic = New GraficaWELTEZO(MallaPeriodos.Xlo, MallaPeriodos.Xhi, MallaPeriodos.Ylo, MallaPeriodos.Yhi, _
                                PictureBoxIsoPeriodos.Height * MallaPeriodos.Ancho / MallaPeriodos.Alto, PictureBoxIsoPeriodos.Height, _
                                Color.White, PictureBoxIsoPeriodos.Font)
        GPic.DibujaGRN(MallaPeriodos, ColorStructure.DefaultStructure(255), 0)
        GPic.DibujaAPictureBox(PictureBoxIsoPeriodos)
    End Sub
    Private Sub PictureBoxIsoPeriodos_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxIsoPeriodos.Paint
        ' Nothing is painted until a bitmap has been drawn.
        If GPic.BM Is Nothing Then
            Exit Sub
        Else
            ' Source and destination are the same clip rectangle, so bitmap pixels map one-to-one
            ' onto the control.
            e.Graphics.DrawImage(GPic.BM, e.ClipRectangle, e.ClipRectangle, GraphicsUnit.Pixel)
            Application.DoEvents()
        End If
    End Sub
    Private Sub ButtonCargaFT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCargaFT.Click
        Dim df As New OpenFileDialog()
        df.Filter = "FT espectral (*.fts)|*.fts"
        df.RestoreDirectory = True
        df.Multiselect = True
        If df.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Each file is read with the current NumAcel and NumPer; the list shows only its name,
            ' keeping both lists in the same order.
            For i As Int32 = 0 To UBound(df.FileNames)
                'leemos un archivo fts
                Me.ArchFT.Add(LeeFT(df.FileNames(i)))
                Me.ListBoxFTs.Items.Add(IO.Path.GetFileName(df.FileNames(i)))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reads Ts from the first field of line one, then NumPer lines in Periodos order whose first
    ''' NumAcel comma fields give level 0, 1, ... E.g. with 2 levels and 3 periods the file has a Ts
    ''' line and three lines such as "1.2,1.1". Short files or non-numeric fields throw after the
    ''' file is closed.
    ''' </summary>
    Private Function LeeFT(ByVal filename As String) As FT
        Dim fn As Int32 = FreeFile()
        Dim nft As New FT
        nft.archivo = filename
        'abrimos el archivo
        FileOpen(fn, filename, OpenMode.Input)
        Try
            Dim Fields() As String = Split(LineInput(fn), ",")
            nft.Ts = CDbl(Fields(0))
            nft.b = New Double(Me.NumAcel - 1, NumPer - 1) {}
            For k As Int32 = 0 To NumPer - 1
                Fields = Split(LineInput(fn), ",")
                For Nax As Int32 = 0 To Me.NumAcel - 1
                    nft.b(Nax, k) = CDbl(Fields(Nax))
                Next
            Next
        Finally
            ' FileClose with no argument closes every file opened through FileOpen, not only fn.
            FileClose()
        End Try
        Return nft
    End Function
    Private Sub DibujaFT(ByVal FTindex As Int32)
        Dim nft As FT = Me.ArchFT(FTindex)
        GrFT.Visible = True
        Dim X() As Double
        Dim Y() As Double
        ' Sized by the current NumPer; b must hold at least NumAcel by NumPer values.
        ReDim Y(NumPer - 1)
        ReDim X(NumPer - 1)
        If IsNothing(nft.b) Then
            Exit Sub
        End If

        GrFT.GraphPane.CurveList.Clear()
        GrFT.GraphPane.Border.IsVisible = False
        GrFT.GraphPane.Title.IsVisible = False

        GrFT.GraphPane.Legend.FontSpec.Size = 18
        GrFT.GraphPane.Legend.FontSpec.IsBold = True

        GrFT.GraphPane.XAxis.Scale.FontSpec.Size = 16
        GrFT.GraphPane.XAxis.Title.FontSpec.Size = 18
        GrFT.GraphPane.XAxis.Title.FontSpec.IsBold = True
        GrFT.GraphPane.YAxis.Scale.FontSpec.Size = 16
        GrFT.GraphPane.YAxis.Title.FontSpec.Size = 18
        GrFT.GraphPane.YAxis.Title.FontSpec.IsBold = True
        GrFT.GraphPane.XAxis.Title.Text = "Periodo [seg]"
        GrFT.GraphPane.YAxis.Title.Text = "Factor de amplificación"

        'una curva por cada nivel de aceleración en roca
        For Nax As Int32 = 0 To NumAcel - 1
            For Np As Int32 = 0 To NumPer - 1
                Y(Np) = nft.b(Nax, Np)
                X(Np) = Periodos(Np)
            Next
            ' Levels past index 3 all draw in black, per SetColor.
            GrFT.GraphPane.AddCurve("Amax Roca " + Me.Acel(Nax).ToString, X, Y, SetColor(Nax), ZedGraph.SymbolType.Square)
        Next
        ' AxisChange recomputes the axis ranges from the new curves before the redraw.
        GrFT.GraphPane.AxisChange()
        GrFT.Refresh()
        TextBoxTs.Text = CStr(nft.Ts)
    End Sub
    Private Function SetColor(ByVal idx As Int32) As Drawing.Color
        ' Indices 0 to 3 get a colour of their own, and the others black.
        Select Case idx
            Case 0
                Return Color.Gold
            Case 1
                Return Color.Orange
            Case 2
                Return Color.Red
            Case 3
                Return Color.Brown
            Case Else
                Return Color.Black
        End Select
    End Function
    Private Sub ButtonGeneraFT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGeneraFT.Click
        'nada mas debemos abrir un cuadro de dialogo
        'y preguntar el nombre y ubicación
        'del archivo a GENERAR
        ' Each node takes the nearest loaded FT, so there must be one.
        If Me.ArchFT.Count = 0 Then
            MsgBox("No hay funciones de transferencia cargadas. No se generó el archivo.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        Dim SvFile As New SaveFileDialog()
        SvFile.Filter = "Función de transferencia (*.ft)|*.ft"
        SvFile.RestoreDirectory = True
        Try
            If SvFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The inputs stay disabled while DoEvents runs inside the loop, so the lists cannot
                ' change mid-write. They are re-enabled even if the dialog is cancelled or writing fails.
                Me.SplitContainer1.Enabled = False
                'creamos una matriz T son las frecuencias o periodos de las FT
                ' A son los niveles de aceleración

                Dim A(Me.Acel.Count - 1) As Double, T(Me.Periodos.Count - 1) As Double
                For k As Int32 = 0 To Me.Acel.Count - 1
                    A(k) = Me.Acel(k)
                Next
                For k As Int32 = 0 To Me.Periodos.Count - 1
                    T(k) = Me.Periodos(k)
                Next
                'filename
                Dim filename As String = IO.Path.GetDirectoryName(SvFile.FileName) + "\" + IO.Path.GetFileNameWithoutExtension(SvFile.FileName)
                'abrir el archivo final
                Dim FTBin As New MallaEfectosSitioSismo
                FTBin.OpenCreate(filename, 1, A, T)
                Try
                    'recorrer los puntos del grid y componer los arreglos con Tsitio 
                    With Me.ProgressBar
                        .Visible = True
                        .Maximum = MallaPeriodos.Nx * MallaPeriodos.Ny
                        .Step = 1
                        .Value = 0
                    End With
                    'seleccionar la FT mas cercana al Ts del modelo sitioroca
                    Me.StatusLabel.Visible = True
                    Me.StatusLabel.Text = "Generando archivo FT binario..."
                    ' Nodes go out row by row with i fastest, e.g. Nx=3 gives
                    ' (1,1),(2,1),(3,1),(1,2), the same row-major order SacaTsACA uses for its
                    ' record number.
                    For j As Int32 = 1 To MallaPeriodos.Ny
                        For i As Int32 = 1 To MallaPeriodos.Nx

                            Dim PtF As PointType = MallaPeriodos.GetCoordinates(i, j)
                            'grabar  registro
                            FTBin.AddEfectosPunto(FTACA(PtF, T, A))
                            Me.ProgressBar.PerformStep()
                            Application.DoEvents()
                        Next
                    Next
                Finally
                    ' Closed in Finally so a failure mid-loop still closes the output file.
                    FTBin.Close()
                End Try
            End If
        Finally
            Me.SplitContainer1.Enabled = True
            Me.ProgressBar.Visible = False
            Me.StatusLabel.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Returns a null record when the point lies outside the grid or its stored Ts is negative;
    ''' otherwise it copies every factor of the nearest FT. Loop indices are one-based for
    ''' SetFTValue, hence the minus one into b, which must be at least NumNiveles by NumPeriodos.
    ''' </summary>
    Public Function FTACA(ByVal Ubicacion As PointType, ByVal Testr() As Double, ByVal Aceleracion() As Double) As FTSitioSismo
        Dim RsT As New FTSitioSismo(1, Aceleracion, Testr)
        Dim Ts As Double, Punto As Int32
        Ts = SacaTsACA(Ubicacion, Punto)
        ' SacaTsACA returns -1 outside the grid, so outside points and negative stored values both
        ' give a null record.
        If Ts < 0 Then
            RsT.HazNula()
            Return RsT
        End If
        If Not IsNumeric(Ts) Then
            RsT.HazNula()
            Return RsT
        End If
        'hay que seleccionar entonces la FT mas cercana
        Dim cerc As Int32 = seleccionarCercano(Me.ArchFT, Ts)
        ' The loop bounds come from RsT, which was built from the Testr and Aceleracion arrays.
        For tp As Int32 = 1 To RsT.NumPeriodos
            For nip As Int32 = 1 To RsT.NumNiveles
                RsT.SetFTValue(1, nip, tp, Me.ArchFT(cerc).b(nip - 1, tp - 1))
            Next
        Next
        Return RsT
    End Function
    ''' <summary>
    ''' Picks the FT with the smallest absolute Ts difference; because the test is strict, the first
    ''' of equal distances wins. E.g. Ts=0.9 against FTs at 0.5, 1.0 and 1.3 gives distances 0.4,
    ''' 0.1 and 0.4, so index 1. An empty list fails at Df(0), which is why generation checks the
    ''' count first.
    ''' </summary>
    Private Function seleccionarCercano(ByVal FTs As List(Of FT), ByVal Ts As Double) As Int32
        Dim Df() As Double
        Dim i As Int32 = 0
        ' Starts at 0, so the first FT is returned when no later one is strictly closer.
        Dim idx As Int32
        For Each nft As FT In FTs
            ReDim Preserve Df(i)
            Df(i) = Math.Abs(nft.Ts - Ts)
            i += 1
        Next
        Dim Dfm As Double = Df(0)
        For i = 0 To UBound(Df)
            If Dfm > Df(i) Then
                Dfm = Df(i) : idx = i
            End If
        Next
        Return idx
    End Function
    ''' <summary>
    ''' Maps the point to its nearest node and reads that node's Ts straight from the grid file; the
    ''' record number is also returned through Renglon. Points outside the grid return -1 without
    ''' opening the file.
    ''' </summary>
    Public Function SacaTsACA(ByVal Ubicacion As PointType, ByRef Renglon As Int32) As Double
        Dim fn As Int32 = FreeFile()
        If Not MallaPeriodos.InsideGrid(Ubicacion) Then
            Return -1
        End If
        Dim Ip As System.Drawing.Point = MallaPeriodos.SacaIndices(Ubicacion, WELTEZO.FileTypes.TipoInterpolacion.Vecino)
        ' Zero-based record number in a row-major layout with one-based indices, e.g. Nx=10 and
        ' Ip=(3,2) give 12.
        Renglon = (Ip.Y - 1) * MallaPeriodos.Nx + Ip.X - 1
        ' Each Ts is stored as a 4-byte Single after the header, so record 12 starts at
        ' HeaderLength+48.
        Dim ptr As Int32 = ModGRN.HeaderLength + Renglon * 4
        Dim Value As Single
        ' The file is opened and closed on each call, which means once per node during generation.
        FileOpen(fn, Me.TsFile, OpenMode.Binary)
        ' FileGet positions are one-based, so the zero-based byte offset is shifted by one.
        FileGet(fn, Value, ptr + 1)
        FileClose(fn)
        Return Value
    End Function
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        ' ZedGraph makes the chart's window before it has a parent, and Mono leaves a hidden control's
        ' window there when its panel is made: adding the chart again moves it into its panel.
        Me.SplitContainer2.Panel2.Controls.Remove(GrFT)
        Me.SplitContainer2.Panel2.Controls.Add(GrFT)
    End Sub
    Private Sub ListBoxFTs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxFTs.SelectedIndexChanged
        'aqui debemos de dibujar la FT que se selecciona
        If ListBoxFTs.SelectedIndex = -1 Then Exit Sub
        DibujaFT(ListBoxFTs.SelectedIndex)
    End Sub
    Private Sub ButtonAddPerEst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddPerEst.Click
        AddPeriodo(Me.TextBoxPerEst.Text)
    End Sub
    ''' <summary>
    ''' Empty text is ignored, so blank lines in a loaded file add nothing; text that CDbl cannot
    ''' parse throws. Selecting the first item raises SelectedIndexChanged when the selection was
    ''' empty, so ListBoxAcel_SelectedIndexChanged re-checks whether FTs may be loaded.
    ''' </summary>
    Private Sub AddPeriodo(ByVal per As String)
        If per = "" Then Exit Sub
        Me.Periodos.Add(CDbl(per))
        Me.ListBoxTEst.Items.Add(per)
        Me.NumPer = Me.Periodos.Count
        ' The loaded FTs hold no factors for the new period, so they are to be loaded again.
        Me.ArchFT.Clear() : Me.ListBoxFTs.Items.Clear()
        Me.TextBoxPerEst.Text = ""
        Me.GroupBoxPer.Text = "T Estruct. (" & Me.NumPer & ")"
        Me.ListBoxTEst.SelectedIndex = 0
    End Sub
    Private Sub ButtonAddAcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddAcel.Click
        AddAcel(Me.TextBoxAcel.Text)
    End Sub
    ''' <summary>
    ''' Works like AddPeriodo, for the list of acceleration levels.
    ''' </summary>
    Private Sub AddAcel(ByVal a As String)
        If a = "" Then Exit Sub
        Me.Acel.Add(CDbl(a))
        Me.ListBoxAcel.Items.Add(a)
        Me.NumAcel = Me.Acel.Count
        ' As in AddPeriodo, the loaded FTs have no factors for the new level.
        Me.ArchFT.Clear() : Me.ListBoxFTs.Items.Clear()
        Me.TextBoxAcel.Text = ""
        Me.GroupBoxAcel.Text = "Niveles Acel (" & Me.NumAcel & ")"
        Me.ListBoxAcel.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Empties the whole period list; a selection is only required to proceed.
    ''' </summary>
    Private Sub ButtonSupPer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSupPer.Click
        If Me.ListBoxTEst.SelectedIndex = -1 Then Exit Sub
        Me.Periodos.Clear()
        Me.ListBoxTEst.Items.Clear()
        Me.NumPer = Me.Periodos.Count
        Me.GroupBoxPer.Text = "T Estruct. (" & Me.NumPer & ")"
        ' FTs cannot be loaded without structural periods, and those loaded were read for the old ones.
        Me.GroupBoxFT.Enabled = False
        Me.ArchFT.Clear() : Me.ListBoxFTs.Items.Clear()
    End Sub
    ''' <summary>
    ''' Empties the whole level list; a selection is only required to proceed.
    ''' </summary>
    Private Sub ButtonSupAcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSupAcel.Click
        If Me.ListBoxAcel.SelectedIndex = -1 Then Exit Sub
        Me.Acel.Clear()
        Me.ListBoxAcel.Items.Clear()
        Me.NumAcel = Me.Acel.Count
        Me.GroupBoxAcel.Text = "Niveles Acel (" & Me.NumAcel & ")"
        ' FTs cannot be loaded without acceleration levels, and those loaded were read for the old ones.
        Me.GroupBoxFT.Enabled = False
        Me.ArchFT.Clear() : Me.ListBoxFTs.Items.Clear()
    End Sub
    ''' <summary>
    ''' Removes every loaded FT, not only the selected one.
    ''' </summary>
    Private Sub ButtonDelFT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelFT.Click
        If Me.ListBoxFTs.SelectedIndex = -1 Then Exit Sub
        Me.ArchFT.Clear()
        Me.ListBoxFTs.Items.Clear()
    End Sub
    ''' <summary>
    ''' Each line of the file goes through AddPeriodo as one period, so each one also clears the
    ''' loaded FTs.
    ''' </summary>
    Private Sub ButtonLoadPerFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadPerFile.Click
        Dim df As New OpenFileDialog()
        df.Filter = "Archivo de texto (*.dat)|*.dat"
        df.RestoreDirectory = True
        If df.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim fn As Int32 = FreeFile()
            FileOpen(fn, df.FileName, OpenMode.Input)
            Try
                While Not EOF(fn)
                    AddPeriodo(LineInput(fn))
                End While
            Finally
                FileClose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Each line goes through AddAcel as one level.
    ''' </summary>
    Private Sub ButtonLoadAcelFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadAcelFile.Click
        Dim df As New OpenFileDialog()
        df.Filter = "Archivo de texto (*.dat)|*.dat"
        df.RestoreDirectory = True
        If df.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim fn As Int32 = FreeFile()
            FileOpen(fn, df.FileName, OpenMode.Input)
            Try
                While Not EOF(fn)
                    AddAcel(LineInput(fn))
                End While
            Finally
                FileClose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Stores the grid and its path together, since SacaTsACA rereads the same file; the table is
    ''' cleared because FillTsList only appends.
    ''' </summary>
    Private Sub ToolStripButtonCargarMalla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonCargarMalla.Click
        Dim OpenFile As New OpenFileDialog
        OpenFile.Filter = "Malla de Surfer (*.grd)|*.grd"
        OpenFile.RestoreDirectory = True
        If OpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            MallaPeriodos = New ModGRN(Enumeraciones.TipoVariable.WELTEZOTs)
            MallaPeriodos.ReadGRNFromFile(OpenFile.FileName)
            Me.TsFile = OpenFile.FileName
            ToolStripTextBoxIsoperiodos.Text = OpenFile.FileName
            DibujaPic()
            PropertyGridMalla.SelectedObject = MallaPeriodos
            DataGridViewTs.Rows.Clear()
            FillTsList()
        End If
    End Sub
    ''' <summary>
    ''' Switches which of the two overlapping views is on top.
    ''' </summary>
    Private Sub ToolStripButtonSwitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSwitch.Click
        If PBView Then
            PBView = False
            DataGridViewTs.BringToFront()
        Else
            PBView = True
            PictureBoxIsoPeriodos.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Counts are updated before QuitaDeFTs, which sizes the new b from them; passing NumAcel as
    ''' the level drops no level. E.g. periods 0.1, 0.5 and 1.0 with index 1 removed: new column 0
    ''' takes old 0 and new column 1 takes old 2.
    ''' </summary>
    Private Sub ButtonDelPer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelPer.Click
        If Me.ListBoxTEst.SelectedIndex = -1 Then Exit Sub
        Dim Idx As Int32 = Me.ListBoxTEst.SelectedIndex
        Me.Periodos.RemoveAt(Idx)
        Me.ListBoxTEst.Items.RemoveAt(Idx)
        Me.NumPer = Me.Periodos.Count
        Me.GroupBoxPer.Text = "T Estruct. (" & Me.NumPer & ")"
        QuitaDeFTs(Me.NumAcel, Idx)
    End Sub
    ''' <summary>
    ''' Mirrors ButtonDelPer: NumPer as the period index drops no period.
    ''' </summary>
    Private Sub ButtonDelAcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelAcel.Click
        If Me.ListBoxAcel.SelectedIndex = -1 Then Exit Sub
        Dim Idx As Int32 = Me.ListBoxAcel.SelectedIndex
        Me.Acel.RemoveAt(Idx)
        Me.ListBoxAcel.Items.RemoveAt(Idx)
        Me.NumAcel = Me.Acel.Count
        Me.GroupBoxAcel.Text = "Niveles Acel (" & Me.NumAcel & ")"
        QuitaDeFTs(Idx, Me.NumPer)
    End Sub
    ''' <summary>
    ''' Drops level Nivel and period Periodo from the b of every loaded FT, so that b keeps the order
    ''' and the new counts of Acel and Periodos. An index equal to its new count drops nothing.
    ''' </summary>
    Private Sub QuitaDeFTs(ByVal Nivel As Int32, ByVal Periodo As Int32)
        For Each nft As FT In Me.ArchFT
            ' Counts here are already the reduced ones, so the old b is one larger in the
            ' dimension being trimmed.
            Dim b(Me.NumAcel - 1, Me.NumPer - 1) As Double
            For Nax As Int32 = 0 To Me.NumAcel - 1
                For Np As Int32 = 0 To Me.NumPer - 1
                    b(Nax, Np) = nft.b(If(Nax < Nivel, Nax, Nax + 1), If(Np < Periodo, Np, Np + 1))
                Next
            Next
            nft.b = b
        Next
    End Sub
    ''' <summary>
    ''' Removes the same index from both lists, so they stay in the same order.
    ''' </summary>
    Private Sub ButtonRemFT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemFT.Click
        If Me.ListBoxFTs.SelectedIndex = -1 Then Exit Sub
        Dim Idx As Int32 = Me.ListBoxFTs.SelectedIndex
        Me.ArchFT.RemoveAt(Idx)
        Me.ListBoxFTs.Items.RemoveAt(Idx)
    End Sub
    ''' <summary>
    ''' Handles both lists; FT loading is enabled only while there is at least one level and at
    ''' least one period.
    ''' </summary>
    Private Sub ListBoxAcel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxAcel.SelectedIndexChanged, ListBoxTEst.SelectedIndexChanged
        If Me.ListBoxTEst.Items.Count > 0 AndAlso Me.ListBoxAcel.Items.Count > 0 Then
            Me.GroupBoxFT.Enabled = True
        Else
            Me.GroupBoxFT.Enabled = False
        End If
    End Sub
    Private Sub TextBoxAcel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxAcel.KeyPress
        ' Enter adds the typed value, like the add button.
        If e.KeyChar = vbCr Then
            AddAcel(TextBoxAcel.Text)
        End If
    End Sub
    Private Sub TextBoxPerEst_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxPerEst.KeyPress
        If e.KeyChar = vbCr Then
            AddPeriodo(TextBoxPerEst.Text)
        End If
    End Sub
    Private Sub ToolStripButtonCrearMalla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonCrearMalla.Click
        CreateSEGrid()
    End Sub
    ''' <summary>
    ''' Reads a text file whose first line is the point count and whose following lines are "x,y,z";
    ''' DialogGrid supplies Nx and Ny. A count of 4 gives n=3, so the arrays run from 0 to 3.
    ''' </summary>
    Private Sub CreateSEGrid()
        Dim fn As Int32 = FreeFile()
        Dim openFile As New OpenFileDialog()
        openFile.Filter = "Archivos de texto (*.txt)|*.txt"
        openFile.RestoreDirectory = True
        If openFile.ShowDialog = DialogResult.OK Then
            My.Forms.DialogGrid.ShowDialog()
            If My.Forms.DialogGrid.DialogResult = Windows.Forms.DialogResult.OK Then
                FileOpen(fn, openFile.FileName, OpenMode.Input)
                Dim X() As Double, Y() As Double, Z() As Double
                Dim n As Int32 = CDbl(LineInput(fn)) - 1
                ReDim X(n) : ReDim Y(n) : ReDim Z(n)
                For i As Int32 = 0 To UBound(X)
                    Dim Fields() As String = Split(LineInput(fn), ",")
                    X(i) = CDbl(Fields(0))
                    Y(i) = CDbl(Fields(1))
                    Z(i) = CDbl(Fields(2))
                Next
                ' FileClose with no argument closes every file opened through FileOpen.
                FileClose()
                'tenemos las 3 listas
                'hay que crear la malla
                CreaGrillaXYZ(X, Y, Z, My.Forms.DialogGrid.Nx, My.Forms.DialogGrid.Ny)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The x and y values only set the grid's extent through Min and Max. z is placed with k
    ''' varying fastest, so point j lands on node (j \ Ny + 1, j Mod Ny + 1): Nx=2 and Ny=3 put j=4
    ''' at (2,2). Only the point count is checked against Nx*Ny.
    ''' </summary>
    Private Sub CreaGrillaXYZ(ByVal x() As Double, ByVal y() As Double, ByVal z() As Double, ByVal Nx As Int32, ByVal Ny As Int32)
        'si nx * ny = x.length = y.length = z.length
        If Nx * Ny <> x.Length Then
            MsgBox("Las dimensiones Nx y Ny definidas no coinciden con la lista de puntos cargada. No se generó la grilla.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        'ejes paralelos crear grilla
        Dim md As New ModGRN(Enumeraciones.TipoVariable.WELTEZOTs, Nx, Ny, Min(x), Max(x), Min(y), Max(y), Min(z), Max(z))
        Dim j As Int32 = 0
        For i As Int32 = 1 To Nx
            For k As Int32 = 1 To Ny
                md.SetZValue(i, k, z(j))
                j += 1
            Next
        Next
        Dim SvFile As New SaveFileDialog()
        SvFile.Filter = "Malla de Surfer (*.grd)|*.grd"
        SvFile.RestoreDirectory = True
        ' The grid exists only in memory; it is written only if the user confirms a file name.
        If SvFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            md.WriteGRNToFile(SvFile.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Linear scan seeded with v(0), so an empty array throws.
    ''' </summary>
    Private Function Max(ByVal v() As Double) As Double
        Dim M As Double = v(0)
        For i As Int32 = 0 To UBound(v)
            If v(i) > M Then M = v(i)
        Next
        Return M
    End Function
    ''' <summary>
    ''' Same scan as Max, keeping the smallest value.
    ''' </summary>
    Private Function Min(ByVal v() As Double) As Double
        Dim M As Double = v(0)
        For i As Int32 = 0 To UBound(v)
            If v(i) < M Then M = v(i)
        Next
        Return M
    End Function
End Class
