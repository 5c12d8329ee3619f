''' <summary>
''' Checks that the application's startup builds Main with its title, icon and button images, and
''' that the close button ends the form.
''' </summary>
Public Class StartTests
    ''' <summary>Lets the test ask My.MyApplication for its main form, as its Sub Main does.</summary>
    Private Class Starter
        Inherits Global.SiteEffects.My.MyApplication
        ''' <summary>
        ''' OnCreateMainForm is protected, so this subclass calls it and then returns the MainForm
        ''' it set.
        ''' </summary>
        Function CreateMainForm() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    <Fact>
    Sub StartOpensMainWithTitleImagesAndIcon()
        Dim f As Main = New Starter().CreateMainForm()
        f.Show()
        ' Lets the shown form handle its pending messages before its state is read.
        Application.DoEvents()
        Assert.Equal("Efectos de Sitio", f.Text)
        Assert.NotNull(f.Icon)
        For Each b As ButtonBase In {f.ButtonRemFT, f.ButtonCargaFT, f.ButtonDelFT, f.ButtonDelAcel, f.ButtonLoadAcelFile, f.ButtonSupAcel,
                                     f.ButtonAddAcel, f.ButtonDelPer, f.ButtonLoadPerFile, f.ButtonSupPer, f.ButtonAddPerEst}
            Assert.NotNull(b.Image)
        Next
        Assert.NotNull(f.ToolStripButtonCrearMalla.Image)
        Assert.NotNull(f.ToolStripButtonCargarMalla.Image)
        Assert.False(f.GroupBoxFT.Enabled)
        f.Close()
    End Sub

    <Fact>
    Sub CerrarClosesTheWindow()
        Dim f As Main = OpenMain()
        ' A shown, non-modal form is disposed when it closes, so IsDisposed confirms the click
        ' closed the window.
        f.ButtonClose.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
