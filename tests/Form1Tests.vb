Imports System.IO
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports Xunit

Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New Form1()
    ' Caption of the last message box that Press answered.
    Private caption As String

    Public Sub New()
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
    ' gets the file name once and is accepted; any other has its caption kept and is closed.
    Private Sub Press(button As String, Optional fileName As String = Nothing)
        Using answer As New Timer With {.Interval = 100}
            AddHandler answer.Tick,
                Sub()
                    Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f IsNot form)
                    If dialog Is Nothing Then Return
                    Dim box = FileNameBox(dialog)
                    If fileName Is Nothing OrElse box Is Nothing Then
                        caption = dialog.Text
                        dialog.Close()
                    Else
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

    Private Function FileNameBox(parent As Control) As ComboBox
        For Each child As Control In parent.Controls
            Dim box = TryCast(child, ComboBox)
            If box IsNot Nothing AndAlso box.DropDownStyle = ComboBoxStyle.DropDown Then Return box
            box = FileNameBox(child)
            If box IsNot Nothing Then Return box
        Next
        Return Nothing
    End Function

    Private Sub Gerar(texto As String)
        Find("txtUrl").Text = texto
        Press("btnGerarQRCode")
    End Sub

    Private Function Salvo(texto As String) As String
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".png")
        Gerar(texto)
        Press("btrnSalvarQRCode", file)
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
    End Sub

    <Fact>
    Public Sub CarregarThenLerGivesTheSavedText()
        Dim file = Salvo("carregado do disco")
        Gerar("outro texto")
        Dim loaded = False
        AddHandler Imagem().LoadCompleted, Sub() loaded = True

        Press("btnCarregarQRCode", file)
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
        Find("txtUrl").Text = "   "

        Press(button)

        Assert.Equal("Aviso", caption)
        Assert.Null(Imagem().Image)
    End Sub

    <Fact>
    Public Sub TextTooLongOrImageWithoutQRCodeGivesErro()
        Gerar(New String("x"c, 8000))
        Assert.Equal("Erro", caption)
        Assert.Null(Imagem().Image)

        Imagem().Image = New Bitmap(100, 100)
        caption = Nothing
        Press("btnLerQRCode")
        Assert.Equal("Erro", caption)
    End Sub
End Class
