''' <summary>
''' Tests VTextBox by hosting it on a shown form and reaching its PictureBox, Label and TextBox
''' children by type. User input is simulated by invoking protected On methods through reflection.
''' The tests check rendering by counting dark pixels in the picture's bitmap. They also check that
''' the picture's size is the label's size with width and height swapped. Each test builds its own
''' form through Hosted, so no state passes between tests.
''' </summary>
Public Class VTextBoxTests

    ''' <summary>Hosts the control on a shown form, as a program does; Show raises its Load.</summary>
    Private Shared Function Hosted() As Global.VTextBox.VTextBox
        Dim control As New Global.VTextBox.VTextBox()
        Dim form As New Form()
        form.Controls.Add(control)
        form.Show()
        Return control
    End Function

    ''' <summary>
    ''' Single throws unless exactly one child of type T exists, so a test fails at once if the
    ''' control has none or several of that kind.
    ''' </summary>
    Private Shared Function Child(Of T As Control)(control As Global.VTextBox.VTextBox) As T
        Return control.Controls.OfType(Of T)().Single()
    End Function

    ''' <summary>Raises a child's protected On... method, as a mouse or a focus change would.</summary>
    Private Shared Sub Raise(child As Control, onMethod As String)
        ' The method is looked up on Control, where OnDoubleClick and OnLostFocus are declared,
        ' and gets EventArgs.Empty, so only handlers taking plain EventArgs can be raised this
        ' way.
        GetType(Control).GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(child, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Counts pixels with brightness below 0.5; the cast needs the picture to hold a Bitmap.
    ''' </summary>
    Private Shared Function DarkPixels(picture As PictureBox) As Integer
        Dim bm As Bitmap = CType(picture.Image, Bitmap)
        Dim count As Integer = 0
        For x As Integer = 0 To bm.Width - 1
            For y As Integer = 0 To bm.Height - 1
                If bm.GetPixel(x, y).GetBrightness() < 0.5 Then count += 1
            Next
        Next
        Return count
    End Function

    <Fact>
    Public Sub LoadDrawsTextRotatedAndHidesTextBox()
        Dim vt = Hosted()
        Dim picture = Child(Of PictureBox)(vt)
        Dim label = Child(Of Label)(vt)
        Assert.True(label.Width > label.Height)
        ' Swapped width and height is the footprint of the label's text turned a quarter turn.
        Assert.Equal(New Size(label.Height, label.Width), picture.Size)
        Assert.Equal(picture.Size, picture.Image.Size)
        ' dark text on a white ground
        Assert.InRange(DarkPixels(picture), 1, picture.Width * picture.Height \ 2)
        Assert.False(Child(Of TextBox)(vt).Visible)
        Assert.False(label.Visible)
    End Sub

    <Fact>
    Public Sub DoubleClickOnPictureShowsTextBox()
        Dim vt = Hosted()
        Raise(Child(Of PictureBox)(vt), "OnDoubleClick")
        Assert.True(Child(Of TextBox)(vt).Visible)
    End Sub

    <Fact>
    Public Sub TextChangeRedrawsPicture()
        Dim vt = Hosted()
        Dim picture = Child(Of PictureBox)(vt)
        Dim textBox = Child(Of TextBox)(vt)
        textBox.Text = "AB"
        Dim shortHeight = picture.Height
        Assert.True(DarkPixels(picture) > 0)
        textBox.Text = "Hello world"
        ' The rotated text runs down the picture, so longer text makes it taller.
        Assert.True(picture.Height > shortHeight)
        Assert.Equal(picture.Size, picture.Image.Size)
    End Sub

    <Fact>
    Public Sub DoubleClickOrLostFocusHidesTextBox()
        Dim vt = Hosted()
        Dim picture = Child(Of PictureBox)(vt)
        Dim textBox = Child(Of TextBox)(vt)
        Raise(picture, "OnDoubleClick")
        Raise(textBox, "OnDoubleClick")
        Assert.False(textBox.Visible)
        Raise(picture, "OnDoubleClick")
        Raise(textBox, "OnLostFocus")
        Assert.False(textBox.Visible)
    End Sub

    <Fact>
    Public Sub VtextRedrawsInHostFont()
        Dim vt = Hosted()
        Dim picture = Child(Of PictureBox)(vt)
        Dim before = picture.Size
        vt.Font = New Font(vt.Font.FontFamily, vt.Font.Size * 2)
        ' Vtext is called after setting Font so the picture is redrawn in the new font.
        vt.Vtext()
        Assert.True(picture.Width > before.Width)
        Assert.True(picture.Height > before.Height)
        Assert.Equal(picture.Size, picture.Image.Size)
    End Sub

    <Fact>
    Public Sub ClearedTextLeavesBlankPictureThatRedrawsLater()
        Dim vt = Hosted()
        Dim picture = Child(Of PictureBox)(vt)
        Dim textBox = Child(Of TextBox)(vt)
        textBox.Text = ""
        Assert.Equal(0, DarkPixels(picture))
        ' With no text the picture still stays larger than one pixel each way.
        Assert.True(picture.Width > 1 AndAlso picture.Height > 1)
        textBox.Text = "Hi"
        Assert.True(DarkPixels(picture) > 0)
    End Sub
End Class
