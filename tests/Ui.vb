' The forms share one message loop, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Main as a user would: shows it, clicks its controls and answers the modal dialogs
''' that its handlers open, and makes the input files a user would open.
''' </summary>
Module Ui
    Function OpenMain() As Main
        Dim f As New Main
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Runs action; each form that comes up meanwhile gets the next answer, in order. Forms still
    ''' open after 30 seconds are closed, and the test fails, rather than waiting for ever.
    ''' </summary>
    Sub Answering(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form))
        Dim before As Form() = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToArray()
        Dim seen As New List(Of Form)(before)
        Dim k As Int32 = 0, stuck As Boolean = False
        Dim clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim shown As Form() = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToArray()
                               If clock.Elapsed.TotalSeconds > 30 Then
                                   stuck = True
                                   For Each f As Form In shown.Except(before).Reverse()
                                       f.Close()
                                   Next
                                   Exit Sub
                               End If
                               Dim nuevo As Form = shown.FirstOrDefault(Function(f) Not seen.Contains(f))
                               If nuevo IsNot Nothing AndAlso k < answers.Length Then
                                   seen.Add(nuevo) : k += 1
                                   answers(k - 1)(nuevo)
                               End If
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
        Assert.False(stuck, "a form was still open after 30 s")
        Assert.Equal(answers.Length, k)
    End Sub

    ''' <summary>In a file dialog, goes to folder and picks the named files.</summary>
    Function ChooseFiles(ByVal folder As String, ByVal ParamArray names() As String) As Action(Of Form)
        Return Sub(f)
                   Dim box As ComboBox = AllControls(f).OfType(Of ComboBox).First(Function(c) c.Text = "")
                   Dim open As Button = AllControls(f).OfType(Of Button).First(Function(b) b.Text = "Open")
                   box.Text = folder : open.PerformClick()
                   box.Text = String.Join(" ", names.Select(Function(n) """" & n & """")) : open.PerformClick()
               End Sub
    End Function

    ''' <summary>Types the path (or several, quoted) in a file dialog and clicks Open or Save.</summary>
    Function ChooseFile(ByVal path As String) As Action(Of Form)
        Return Sub(f)
                   AllControls(f).OfType(Of ComboBox).First(Function(c) c.Text = "").Text = path
                   AllControls(f).OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    Function AnswerGrid(ByVal nx As String, ByVal ny As String) As Action(Of Form)
        Return Sub(f)
                   Dim d As DialogGrid = f
                   d.TextBoxNx.Text = nx : d.TextBoxNy.Text = ny
                   d.OK_Button.PerformClick()
               End Sub
    End Function

    ''' <summary>Notes the form's title in titles and closes it, as a message box's OK does.</summary>
    Function Dismiss(ByVal titles As List(Of String)) As Action(Of Form)
        Return Sub(f)
                   titles.Add(f.Text)
                   f.Close()
               End Sub
    End Function

    Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Sub PressEnter(ByVal box As TextBox)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(box, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    Function NewFolder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "SiteEffectsTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    Function WriteText(ByVal folder As String, ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim p As String = Path.Combine(folder, name)
        File.WriteAllLines(p, lines)
        Return p
    End Function

    ''' <summary>A Surfer 6 binary grid; z holds the rows from ylo upward, x varying fastest.</summary>
    Function WriteGrid(ByVal folder As String, ByVal name As String, ByVal nx As Int16, ByVal ny As Int16, ByVal xlo As Double, ByVal xhi As Double,
                       ByVal ylo As Double, ByVal yhi As Double, ByVal ParamArray z() As Single) As String
        Dim p As String = Path.Combine(folder, name)
        Using w As New BinaryWriter(File.Create(p))
            w.Write("DSBB".ToCharArray()) : w.Write(nx) : w.Write(ny)
            For Each v As Double In {xlo, xhi, ylo, yhi, CDbl(z.Min()), CDbl(z.Max())}
                w.Write(v)
            Next
            For Each v As Single In z
                w.Write(v)
            Next
        End Using
        Return p
    End Function
End Module
