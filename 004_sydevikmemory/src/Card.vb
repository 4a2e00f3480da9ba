Imports sydevik.memoryLib
Imports System.Drawing.Drawing2D

''' <summary>
''' Checked means face up during play; m_revealed means shown after game over.
''' </summary>
Public Class Card
    Inherits System.Windows.Forms.CheckBox

    Protected m_data As sydevik.memoryLib.cardData
    Protected m_faceImg As System.Drawing.Image
    Protected m_revealed As Boolean
    Protected m_cardType As cardData.e_cardType

    'when match is made, even the player that got it by caused is 
    'unable to select same card again
    Public m_unlocked As Boolean = False

    ''' <summary>
    ''' Each card loads its own copy of the back image.
    ''' </summary>
    Protected m_qmark As System.Drawing.Image = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("sydevik.memoquestion.gif"))

#Region "ctor and display"
    Public Sub New(ByVal data As sydevik.memoryLib.cardData, ByVal width As Integer, ByVal height As Integer)
        m_cardType = data.cardType
        setProperties(data, width, height)
        m_revealed = False
        m_unlocked = False
    End Sub

    Protected Sub setProperties(ByVal data As sydevik.memoryLib.cardData, ByVal width As Integer, ByVal height As Integer)
        Size = New Size(width, height)

        Appearance = System.Windows.Forms.Appearance.Button
        BackColor = Color.Silver
        ForeColor = Color.White
        Font = New Font("Miriam", 14.25F, FontStyle.Bold)
        TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        m_data = data

        If m_cardType = cardData.e_cardType.Picture Then
            If CType(m_data, cardDataPicture).image() IsNot Nothing Then
                Dim cb As System.Drawing.Image.GetThumbnailImageAbort = New System.Drawing.Image.GetThumbnailImageAbort(AddressOf makeTB)
                ' The thumbnail uses the construction size; a later Size change does not
                ' rescale it.
                m_faceImg = CType(m_data, cardDataPicture).image().GetThumbnailImage(Me.Width, Me.Height, cb, IntPtr.Zero)
            End If
        End If

    End Sub

    ' Callback method for GetThumbnailImageAbort delegate
    Protected Function makeTB() As Boolean
        ' Assume all requests succeed; that is, no thumbnail stream image
        ' will be aborted.
        Return False

    End Function

    Public Function getData() As sydevik.memoryLib.cardData
        Return m_data
    End Function

    Public Property revealed() As Boolean
        Get
            Return m_revealed
        End Get
        Set(ByVal value As Boolean)
            m_revealed = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        ' A picture card whose image is Nothing falls through to "N/A".
        If Checked OrElse m_revealed Then
            Image = Nothing
            If m_cardType = cardData.e_cardType.Picture AndAlso m_faceImg IsNot Nothing Then
                BackgroundImage = m_faceImg
            ElseIf m_cardType = cardData.e_cardType.Text Then
                Text = CType(m_data, cardDataString).str()
            Else
                Text = "N/A"
                BackgroundImage = Nothing
            End If
        Else
            Text = ""
            BackgroundImage = Nothing
            Image = m_qmark
        End If
        MyBase.OnPaint(pevent)
    End Sub

    Private Sub OnFrameChanged(ByVal o As Object, ByVal e As System.EventArgs)
    End Sub

#End Region

#Region "card choosen"

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        ' Face-up cards ignore clicks until unlocked, so one card cannot be both picks. The
        ' base CheckBox click toggles Checked, which turns the card face up.
        If cardSelected AndAlso Not m_unlocked Then
            Return
        End If
        MyBase.OnClick(e)
    End Sub

    ' A card turned over is painted at once: the board and the computer player sleep on the UI
    ' thread while cards are up. Under Mono a picture face set in OnPaint is only drawn by the
    ' next paint, which Update gives at once. Mono's X11 driver then keeps the drawing in its
    ' output buffer until the next round trip to the X server; asking for the pointer is one,
    ' and unlike DoEvents it dispatches no click made during the wait.
    Protected Overrides Sub OnCheckedChanged(ByVal e As System.EventArgs)
        MyBase.OnCheckedChanged(e)
        Refresh()
        Update()
        Dim flushed As Point = MousePosition
    End Sub

    Public Sub selectCard()
        ' Goes through the same guard and raises Click, so the board's handler runs.
        OnClick(New EventArgs())
    End Sub

    'has this card been picked already
    Public ReadOnly Property cardSelected() As Boolean
        Get
            ' Matched cards stay Checked, so this also returns True for them.
            If Not Checked AndAlso Not m_revealed Then
                Return False
            End If
            Return True
        End Get
    End Property

#End Region

End Class
