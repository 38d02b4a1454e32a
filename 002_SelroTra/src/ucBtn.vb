''' <summary>
''' A user control that works as a bitmap-skinned button. It switches its background among normal,
''' hover and active bitmaps as the mouse hovers, presses, releases and leaves, and it paints its
''' own text. The constructor stores the bitmaps and the placement object's Location and Size, and
''' the Load handler applies that placement. A mouse press raises btn_Click with the control's Name.
''' The prIsRbn flag stops hover and leave from changing the image, so an active look set by a press
''' or by SetActiveState stays.
''' </summary>
Public Class ucBtn

#Region "UC Events"
	Public Event btn_Click(ByVal NameStr As String)
	Public Event btn_Leave(ByVal NameStr As String, ByVal ONorOff As Boolean)
	Private OnPress As Boolean = False
    Private OffPress As Boolean = False
    Private myIsRbn As Boolean = False
	Private _IsDuplicate As Boolean = False
	Public Property prIsDuplicate() As Boolean
		Get
			Return _IsDuplicate
		End Get
		Set(ByVal Value As Boolean)
			_IsDuplicate = Value
		End Set
    End Property
    Public Property prIsRbn() As Boolean
        Get
            Return myIsRbn
        End Get
        Set(ByVal Value As Boolean)
            myIsRbn = Value
        End Set
    End Property
    Private AfterLoad As Boolean
    Private myTextAlign As ContentAlignment = ContentAlignment.MiddleCenter
    Public Property prTextAlign() As ContentAlignment
        Get
            Return myTextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            myTextAlign = value
        End Set
    End Property
    Public Property prText() As Object
        Get
            Return Me.Text
        End Get
        Set(ByVal value As Object)
            Me.Text = value
            Me.Refresh()
        End Set
    End Property
    Private _ActiveBitmap As Bitmap
    Private _HoverBitmap As Bitmap
    Private _NormalBitmap As Bitmap
    Private _ArrowBitmap As Bitmap
    Public Property prActiveBitmap() As Bitmap
        Get
            Return _ActiveBitmap
        End Get
        Set(ByVal Value As Bitmap)
            _ActiveBitmap = Value
        End Set
    End Property
    Public Property prHoverBitmap() As Bitmap
        Get
            Return _HoverBitmap
        End Get
        Set(ByVal Value As Bitmap)
            _HoverBitmap = Value
        End Set
    End Property
    Public Property prNormalBitmap() As Bitmap
        Get
            Return _NormalBitmap
        End Get
        Set(ByVal Value As Bitmap)
            _NormalBitmap = Value
            ' Only this setter shows its bitmap at once; new hover or active bitmaps appear on the
            ' next mouse event or state call.
            Me.BackgroundImage = _NormalBitmap
        End Set
    End Property
    Private myRect As Rectangle
    ''' <summary>
    ''' The last argument is late-bound, so any object with Location and Size members works; any
    ''' other object fails at run time.
    ''' </summary>
    Sub New(ByVal NormalBitmap As Bitmap, ByVal HoverBitmap As Bitmap, ByVal ActiveBitmap As Bitmap, ByVal ObjForSizeAndLocation As Object)
        InitializeComponent()

        myRect.Location = ObjForSizeAndLocation.Location
        myRect.Size = ObjForSizeAndLocation.size

        _NormalBitmap = NormalBitmap
        _HoverBitmap = HoverBitmap
        _ActiveBitmap = ActiveBitmap
        Me.BackgroundImage = _NormalBitmap
        ' None draws the bitmap at its own size from the top-left corner without stretching, so
        ' the bitmaps should match the control's size.
        Me.BackgroundImageLayout = ImageLayout.None
    End Sub
    Private Sub ucBtn_FontChanged(sender As Object, e As System.EventArgs) Handles Me.FontChanged
        Me.Refresh()
    End Sub
    Private Sub ucBtn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Size = myRect.Size
        Me.Location = myRect.Location
        AfterLoad = True
    End Sub
    Private Sub ucBtn_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
    End Sub
    Private Sub me_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseHover
        ' With no hover bitmap, the current image stays.
        If prHoverBitmap Is Nothing Then Exit Sub
        If myIsRbn = True Then Exit Sub
        Me.BackgroundImage = prHoverBitmap
    End Sub
    Private Sub me_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        If myIsRbn = True Then Exit Sub
        ' If no normal bitmap is set, this clears the background.
        Me.BackgroundImage = prNormalBitmap
    End Sub
    Public Sub SetNormalState()
        Me.BackgroundImage = prNormalBitmap
    End Sub
    Public Sub SetActiveState()
        Me.BackgroundImage = prActiveBitmap
    End Sub
    Private Sub me_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' The pointer is still over the control on release, so the hover image returns; with no
        ' hover bitmap, the active image stays until the mouse leaves.
        If Not prHoverBitmap Is Nothing Then Me.BackgroundImage = prHoverBitmap
    End Sub
	Private Sub me_Down(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
		' This runs even when prIsRbn is set, so a press always shows the active image, and
		' btn_Click fires before the button is released.
		Me.BackgroundImage = prActiveBitmap
        OnPress = True
        RaiseEvent btn_Click(Me.Name)
	End Sub
	Private Sub me_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
		Using sf As New System.Drawing.StringFormat
			If Me.RightToLeft = Windows.Forms.RightToLeft.Yes Then
				sf.FormatFlags = System.Drawing.StringFormatFlags.DirectionRightToLeft
			Else
				' Zero clears every flag, so text runs left to right.
				sf.FormatFlags = 0
			End If
            Dim textxy As Single
            ' Only the horizontal part of the alignment counts, and text is always centred
            ' vertically. For example, a width of 100 with a centre alignment anchors the text at
            ' x = 50.
            Select Case myTextAlign
                Case ContentAlignment.BottomLeft, ContentAlignment.MiddleLeft, ContentAlignment.TopLeft
                    sf.Alignment = StringAlignment.Near
                    textxy = 4
                Case ContentAlignment.BottomCenter, ContentAlignment.MiddleCenter, ContentAlignment.TopCenter
                    textxy = sender.width / 2
                    sf.Alignment = StringAlignment.Center
                Case ContentAlignment.BottomRight, ContentAlignment.MiddleRight, ContentAlignment.TopRight
                    sf.Alignment = StringAlignment.Far
                    textxy = sender.width - 4
            End Select
			' Example: a height of 30 and a measured "A" height of 15 give (30 - 15) / 2 - 1 =
			' 6.5, and New Point rounds this to 6.
			Dim textheight As Single = (Me.Height - e.Graphics.MeasureString("A", Me.Font).Height)
			textheight = textheight / 2
			textheight = textheight - 1
			Using br As New SolidBrush(Me.ForeColor)
				e.Graphics.DrawString(Text, Me.Font, br, New Point(textxy, textheight), sf)
			End Using
		End Using
	End Sub
	Private Sub ucBtn_RightToLeftChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.RightToLeftChanged
		Me.Refresh()
	End Sub
	Private Sub ucBtn_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
		Dim sz As Size = Me.Size
	End Sub
	Private Sub ucBtn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        OnPress = False
        OffPress = False
	End Sub

#End Region

End Class
