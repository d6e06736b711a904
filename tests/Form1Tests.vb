Imports System.IO
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports Xunit

Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own form, which Dispose
    ''' releases afterwards.
    ''' </summary>
    Private ReadOnly form As New Form1()
    ' Caption of the last message box that Press answered.
    Private caption As String

    Public Sub New()
        ' PerformClick only fires on a button that can be selected, and that needs the form to be
        ' visible.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Function Find(name As String) As Control
        Return form.Controls(name)
    End Function

    Private Function Imagem() As PictureBox
        Return CType(Find("picImagem"), PictureBox)
    End Function

    ' Presses a button and answers, as a user would, each dialog that it opens: the file dialog
    ' gets the file name and, unless it is 0, the filter (1 = first) once and is accepted; any other
    ' has its caption kept and is closed.
    Private Sub Press(button As String, Optional fileName As String = Nothing, Optional filter As Integer = 0)
        ' The Windows Forms timer ticks on the UI thread inside the dialog's own message loop, so
        ' it can answer dialogs while PerformClick is still blocked in them; Using stops it once
        ' the click returns.
        Using answer As New Timer With {.Interval = 100}
            AddHandler answer.Tick,
                Sub()
                    ' Any open form other than the test's own form is taken as the dialog; when
                    ' none is open, the tick does nothing and the next tick tries again.
                    Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f IsNot form)
                    If dialog Is Nothing Then Return
                    Dim box = FindBox(dialog, ComboBoxStyle.DropDown)
                    ' A file dialog is recognised by its DropDown combo box; once fileName has
                    ' been cleared, every later dialog, such as a message box after saving, only
                    ' has its caption kept.
                    If fileName Is Nothing OrElse box Is Nothing Then
                        caption = dialog.Text
                        dialog.Close()
                    Else
                        ' The filter is one-based, so filter 2 selects index 1, the second entry.
                        If filter > 0 Then FindBox(dialog, ComboBoxStyle.DropDownList).SelectedIndex = filter - 1
                        box.Text = fileName
                        fileName = Nothing
                        ' Accepted after this tick, so that the timer still answers a box it opens.
                        dialog.BeginInvoke(New MethodInvoker(Sub() CType(dialog.AcceptButton, Button).PerformClick()))
                    End If
                End Sub
            answer.Start()
            CType(Find(button), Button).PerformClick()
        End Using
    End Sub

    ' The dialog's file name box is its DropDown combo box, its filter box the DropDownList one.
    Private Function FindBox(parent As Control, style As ComboBoxStyle) As ComboBox
        ' Depth-first search through nested controls, so the first matching box in control order
        ' wins; Nothing if there is none.
        For Each child As Control In parent.Controls
            Dim box = TryCast(child, ComboBox)
            If box IsNot Nothing AndAlso box.DropDownStyle = style Then Return box
            box = FindBox(child, style)
            If box IsNot Nothing Then Return box
        Next
        Return Nothing
    End Function

    Private Sub Gerar(texto As String)
        Find("txtUrl").Text = texto
        Press("btnGerarQRCode")
    End Sub

    Private Function Salvo(texto As String, Optional extension As String = ".png", Optional filter As Integer = 1) As String
        ' A GUID name in the temp folder keeps files from different tests and runs apart.
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & extension)
        Gerar(texto)
        Press("btrnSalvarQRCode", file, filter)
        Return file
    End Function

    <Fact>
    Public Sub GerarThenLerGivesTheTypedText()
        Gerar("Olá, São Paulo")
        Assert.NotNull(Imagem().Image)

        Press("btnLerQRCode")

        Assert.Equal("Olá, São Paulo", Find("txtQrCode").Text)
        Assert.Equal(692, form.Width)
    End Sub

    <Fact>
    Public Sub SalvarWritesTheImageFile()
        Dim file = Salvo("salvo no disco")

        Using saved As New Bitmap(file)
            Assert.Equal("salvo no disco", New QRCodeDecoder().Decode(New QRCodeBitmapImage(saved)))
        End Using
        ' The JPEG filter writes a JPEG file.
        Using saved As New Bitmap(Salvo("salvo em JPEG", ".jpg", 2))
            Assert.Equal(Imaging.ImageFormat.Jpeg, saved.RawFormat)
        End Using
    End Sub

    <Fact>
    Public Sub CarregarThenLerGivesTheSavedText()
        Dim file = Salvo("carregado do disco")
        Gerar("outro texto")
        Dim loaded = False
        ' The picture box loads the file asynchronously, so the test waits for LoadCompleted
        ' rather than reading at once.
        AddHandler Imagem().LoadCompleted, Sub() loaded = True

        Press("btnCarregarQRCode", file)
        ' Messages are pumped for at most ten seconds; if the load never completes, the read still
        ' runs and the assertion reports the failure.
        Dim limit = Date.Now.AddSeconds(10)
        While Not loaded AndAlso Date.Now < limit
            Application.DoEvents()
        End While
        Press("btnLerQRCode")

        Assert.Equal("carregado do disco", Find("txtQrCode").Text)
    End Sub

    <Fact>
    Public Sub SairClosesTheForm()
        Press("btnSair")

        Assert.True(form.IsDisposed)
    End Sub

    <Theory>
    <InlineData("btnGerarQRCode")>
    <InlineData("btrnSalvarQRCode")>
    <InlineData("btnLerQRCode")>
    Public Sub BlankTextOrNoImageGivesAviso(button As String)
        ' Whitespace-only text counts as blank.
        Find("txtUrl").Text = "   "

        Press(button)

        Assert.Equal("Aviso", caption)
        ' No image was ever generated, so the picture box is still empty.
        Assert.Null(Imagem().Image)
    End Sub

    <Fact>
    Public Sub TextTooLongOrImageWithoutQRCodeGivesErro()
        ' 8000 characters exceed the largest capacity any QR code version allows, so generation
        ' fails and no image is shown.
        Gerar(New String("x"c, 8000))
        Assert.Equal("Erro", caption)
        Assert.Null(Imagem().Image)

        Imagem().Image = New Bitmap(100, 100)
        ' The caption is reset so that the next assertion only sees the reading error.
        caption = Nothing
        Press("btnLerQRCode")
        Assert.Equal("Erro", caption)
    End Sub
End Class
