Imports MessagingToolkit.QRCode.Codec


Imports MessagingToolkit.QRCode.Codec.Data

Public Class Form1

    'Gerando QRCode
    ' Nome: BtnGerarQRCode_Click
    ' Parametros: 
    ' Objetivo: Gerar QRCode
    Private Sub btnGerarQRCode_Click(sender As Object, e As EventArgs) Handles btnGerarQRCode.Click

        ' Verifica se existe informação na caixa de texto
        If Not String.IsNullOrWhiteSpace(txtUrl.Text) Then

            Try

                ' Cria uma instancia da classe QRCodeEncoder
                Dim encoder As New QRCodeEncoder()

                'Atribui o conteudo gerado na útil a variável 
                'img
                Dim img = encoder.Encode(txtUrl.Text)

                ' Returns to the normal size so decoded text from a previous read is no longer
                ' shown.
                tamanhoNormaldoForm()
                ' Atribui imagem ao PictureBox
                picImagem.Image = img
            Catch ex As Exception
                MessageBox.Show("Erro : " + ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else

            ' Exibe mensagem
            MessageBox.Show("Informe uma texto para gerar o QRCode", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


    End Sub

    ''' <summary>
    ''' Saves the image in the format of the filter chosen in the dialog (PNG, JPEG or BMP).
    ''' </summary>
    Private Sub btrnSalvarQRCode_Click(sender As Object, e As EventArgs) Handles btrnSalvarQRCode.Click
        ' Salva QRCode

        'Verifica se existe alguma imagem no Picturebox antes de salva
        If Not IsNothing(picImagem.Image) Then

            Try

                'Dá um tamanho padrão no form
                tamanhoNormaldoForm()

                ' Cria uma instancia da classe SaveFileDialog
                Dim saveFile As New SaveFileDialog

                saveFile.InitialDirectory = "c:\QrCode\"

                ' Define o filtro (extensões)
                saveFile.Filter = "PNG | *.png| JPEG| *.jpg | BMP| *.bmp"

                ' Mostra a janela
                If saveFile.ShowDialog() = DialogResult.OK Then
                    ' Salva imagem
                    picImagem.Image.Save(saveFile.FileName, Choose(saveFile.FilterIndex, Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Bmp))
                End If
            Catch ex As Exception
                MessageBox.Show("Erro : " + ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("Não existem imagem QRCode", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Decodes whatever the PictureBox holds, whether generated or loaded from disk.
    ''' </summary>
    Private Sub btnLerQRCode_Click(sender As Object, e As EventArgs) Handles btnLerQRCode.Click
        'Vefica Se conteem imagem no PictureBox
        If Not IsNothing(picImagem.Image) Then


            Try


                'Aumenta a area do form para exibir tudo
                Me.Width = 692
                Me.Height = 352

                Dim oQRCodeDecoder As New QRCodeDecoder()
                ' TryCast gives Nothing when the image is not a Bitmap, and that failure lands in
                ' the Catch below.
                txtQrCode.Text = oQRCodeDecoder.Decode(New QRCodeBitmapImage(TryCast(picImagem.Image, Bitmap)))

            Catch ex As Exception
                MessageBox.Show("Erro : " + ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else
            MessageBox.Show("Selecione a imagem QRCode para decodificar", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnCarregarQRCode_Click(sender As Object, e As EventArgs) Handles btnCarregarQRCode.Click

        Try

            'Dá um tamanho padrão no form
            tamanhoNormaldoForm()

            Dim oOpenFileDialog As New OpenFileDialog()

            ' Same folder as saving, so saved images are found when loading.
            oOpenFileDialog.InitialDirectory = "c:\QrCode\"


            ' Possui imagem 
            If oOpenFileDialog.ShowDialog() = DialogResult.OK Then
                'Carrega a imagem selecionada no PictureBox
                picImagem.ImageLocation = oOpenFileDialog.FileName
            End If

        Catch ex As Exception
            MessageBox.Show("Erro : " + ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Dá um tamanho padrão no form
        tamanhoNormaldoForm()

    End Sub

    'Da um tamanho padrão no form
    Private Sub tamanhoNormaldoForm()
        ' This width keeps only the image and the buttons visible and hides the decoded text box.
        Me.Width = 499
        Me.Height = 352
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        'Fecha o form
        Me.Close()
    End Sub
End Class
