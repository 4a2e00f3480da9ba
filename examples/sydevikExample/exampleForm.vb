Imports sydevik.bControls
Imports sydevik.bCrypto
Imports sydevik.cBillboard
Imports sydevik.gameBuilder

''' <summary>
''' A host for the library parts: the deck builder panel with a button that saves its deck, a
''' billboard, an auto-completing combo box and an Encryptor round trip.
''' </summary>
Public Class exampleForm
    Inherits Form

    Protected m_builder As New gameBuilderPanel()
    ''' <summary>
    ''' WithEvents is what lets m_save_Click bind to this button through Handles.
    ''' </summary>
    Protected WithEvents m_save As New Button()
    Protected m_billboard As New billboardHTML()
    Protected m_words As New ACComboBox()
    Protected m_crypto As New Label()

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread for its COM-based parts,
    ''' such as the common dialogs.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New exampleForm())
    End Sub

    Public Sub New()
        Text = "sydevik example"
        ClientSize = New Size(1380, 600)
        m_save.Text = "Save Card Deck"
        m_save.Size = New Size(120, 23)
        m_save.Location = New Point(740, 8)
        m_billboard.Location = New Point(740, 40)
        m_billboard.billboardSize = boardSizes.s468x60
        ' The data is given for the same size the billboard was set to; data given for another
        ' size is neither saved nor shown.
        m_billboard.setData("<b>Memory</b> - find all the pairs!", boardSizes.s468x60)
        m_words.Location = New Point(740, 220)
        m_words.Items.AddRange(New Object() {"apple", "banana", "cherry", "grape", "lemon"})
        ' Encrypts a short text and decrypts the result with the same Encryptor, so the label
        ' shows the cipher text beside what comes back.
        Dim encryptor As New Encryptor(EncryptionAlgorithm.Rijndael, "password", "vector")
        Dim cipher As String = encryptor.encrypt("memory cards")
        m_crypto.Location = New Point(740, 260)
        m_crypto.Size = New Size(600, 40)
        m_crypto.Text = "Encrypted: " & cipher & vbCrLf & "Decrypted: " & encryptor.decrypt(cipher)
        Controls.AddRange(New Control() {m_builder, m_save, m_billboard, m_words, m_crypto})
    End Sub

    Private Sub m_save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_save.Click
        ' Opens a save dialog and writes the deck the panel holds to the chosen file.
        m_builder.saveCardDeck()
    End Sub
End Class
