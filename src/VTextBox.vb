Imports System.Windows.Forms
Imports System.Drawing

Public Class VTextBox
    Dim W, H As Integer
    ''' <summary>
    ''' double click textbox1 textbox1 hide
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>

    Private Sub TextBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.DoubleClick
        TextBox1.Visible = False
    End Sub

    ''' <summary>
    ''' lost focus textbox1 hide
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        TextBox1.Visible = False
    End Sub

    ''' <summary>
    ''' textbox1 text changed vertical
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Vtext()
    End Sub

    ''' <summary>
    ''' Draws the text flat into a bitmap sized to Label1, then rotates it into PictureBox2.
    ''' </summary>
    Public Sub Vtext()
        ' create a new bitmap
        Label1.Text = TextBox1.Text
        ' Label1 is AutoSize, so once its Text is set its size is taken as the measured size of
        ' the text.
        W = Label1.Width
        H = Label1.Height
        ' Under Mono an empty label measures 0 wide, and a bitmap can't be; a blank square one line
        ' high stays big enough to double-click.
        If W = 0 Then W = H
        Dim bm As Bitmap = New Bitmap(W, H)
        Using g As Graphics = Graphics.FromImage(bm)
            Dim rect As New Rectangle(0, 0, W, H)
            g.FillRectangle(Brushes.White, rect)
            g.DrawString(TextBox1.Text, TextBox1.Font, Brushes.Black, rect)
        End Using
        ' Rotating 270 degrees turns the W by H bitmap into H by W, so the text reads bottom to
        ' top and the box sizes are swapped; the default 55 by 14 label gives a picture 14 wide
        ' and 55 tall.
        bm.RotateFlip(RotateFlipType.Rotate270FlipNone)
        ' initialize pictureBox
        PictureBox2.Width = H
        PictureBox2.Height = W
        PictureBox2.Top = 0
        ' the bitmap drawn before this one is no longer shown; free it
        Dim old As Image = PictureBox2.Image
        PictureBox2.Image = bm
        If old IsNot Nothing Then old.Dispose()
        PictureBox2.BackgroundImageLayout = ImageLayout.Center
    End Sub

    Private Sub PictureBox2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.DoubleClick
        TextBox1.Visible = True
    End Sub

    Private Sub VTextBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Left = H
        ' Label1 only measures text and stays hidden.
        Label1.Visible = False
        TextBox1.Visible = False
        W = Label1.Width
        H = Label1.Height
        Vtext()
    End Sub

    Private Sub Label1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.TextChanged
        W = Label1.Width
        H = Label1.Height
    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
