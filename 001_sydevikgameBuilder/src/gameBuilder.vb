' Builds a set of cards as parallel pairs and saves it to a file. m_items1 and m_items2 always
' grow and shrink together, so index i names one pair. Adding, deleting or loading pictures
' changes those lists first and then calls resetItems, which rebuilds the panel: it renumbers
' every pair, positions it and gives it a fresh X button. Saving reads the same lists and
' serializes a cardDataCollection with the name, the description and every card.
Imports sydevik.memoryLib
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary


Public Class gameBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' First-column cards; m_items2 holds their partners at the same index, so the two counts must
    ''' stay equal.
    ''' </summary>
    Protected m_items1 As ArrayList = New ArrayList()
    Protected m_items2 As ArrayList = New ArrayList()

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub BAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAdd1.Click
        Me.addPair()
    End Sub

    ''' <summary>
    ''' The new pair is added to both lists before resetItems, which then numbers it and places it
    ''' as the last row.
    ''' </summary>
    Protected Sub addPair()
        Dim d1 As dataEntry = New dataEntry()
        Dim d2 As dataEntry = New dataEntry()
        m_items1.Add(d1)
        m_items2.Add(d2)
        Me.resetItems()
    End Sub

    Protected Sub clearAllItems()
        m_items1.Clear()
        m_items2.Clear()
    End Sub

    Protected Sub resetItems()
        ' What the last rebuild showed and the lists no longer hold (its X buttons, a deleted
        ' pair, cards a picture batch replaced) is disposed; the listed cards are added again below.
        For Each old As Control In New ArrayList(PItems.Controls)
            If Not m_items1.Contains(old) AndAlso Not m_items2.Contains(old) Then
                old.Dispose()
            End If
        Next
        ' Clear only detaches the controls, so the cards still listed survive to be re-added
        ' below.
        PItems.Controls.Clear()
        Dim d1 As dataEntry
        Dim d2 As dataEntry
        Dim i As Integer
        For i = 0 To m_items1.Count - 1
            d1 = m_items1(i)
            d2 = m_items2(i)
            ' Each card's value is its row index, so both cards of a pair share a value and
            ' deletions renumber later rows, e.g. removing row 1 of 3 turns old row 2 into 1.
            d1.TBValue.Text = i
            d2.TBValue.Text = i
            d1.Location = Me.computeLocation(d1, i, 0)
            d2.Location = Me.computeLocation(d2, i, 1)
            PItems.Controls.Add(d1)
            PItems.Controls.Add(d2)
            Dim b As System.Windows.Forms.Button = New System.Windows.Forms.Button()
            ' The button keeps its row in Tag; the handler added below reads it back to remove
            ' that pair.
            b.Tag = i
            b.Text = "X"
            b.Height = 30
            b.Width = 30
            b.Location = Me.computeLocation(b, d1, i)
            PItems.Controls.Add(b)
            AddHandler b.Click, AddressOf delCard_Click
        Next
    End Sub

    Private Sub delCard_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim b As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        ' Tag is the index given by the last rebuild, and resetItems below disposes the pair and
        ' this button, which the lists no longer hold, and renumbers the remaining pairs.
        m_items1.RemoveAt(b.Tag)
        m_items2.RemoveAt(b.Tag)
        Me.resetItems()
    End Sub

    Protected Function computeLocation(ByVal c As dataEntry, ByVal i As Integer, ByVal clm As Integer) As Point
        ' Column 0 starts at x 31, and column 1 sits one card width plus 10 further right, e.g.
        ' width 200 gives x 241. Rows stack by card height starting at y 5.
        Return New Point(31 + 10 * clm + c.Width * clm, c.Height * i + 5)
    End Function


    Protected Function computeLocation(ByVal b As Button, ByVal cv As dataEntry, ByVal i As Integer) As Point
        ' The X button sits at x 1 on the same row height as its first-column card.
        Return New Point(1, cv.Height * i + 5)
    End Function


    Private Sub BAddMultiPics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAddMultiPics.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The picked files replace every existing pair, and each file gives one pair whose two
            ' cards hold the same picture.
            Me.clearAllItems()
            Dim fn As String
            Dim d1 As dataEntry
            Dim d2 As dataEntry
            For Each fn In OpenFileDialog1.FileNames
                d1 = New dataEntry()
                d2 = New dataEntry()
                d1.uploadPicture(fn)
                d2.uploadPicture(fn)
                m_items1.Add(d1)
                m_items2.Add(d2)
            Next
            Me.resetItems()
        End If
    End Sub

    Private Sub BSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSave.Click
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Using io As Stream = SaveFileDialog1.OpenFile()
                If io IsNot Nothing Then
                    Dim items As ArrayList = New ArrayList()
                    Dim cv As dataEntry
                    ' Column one is written first and column two after it, so with n pairs item k
                    ' and item k+n are partners with the same value.
                    For Each cv In m_items1
                        ' A card with no picture is saved by its trimmed text, and any card with a
                        ' picture is saved by its image instead.
                        If cv.PBImgRep.Image Is Nothing Then
                            items.Add(New cardDataString(cv.TBValue.Text, cv.TBStringRep.Text.Trim()))
                        Else
                            items.Add(New cardDataPicture(cv.TBValue.Text, cv.PBImgRep.Image))
                        End If
                    Next
                    For Each cv In m_items2
                        If cv.PBImgRep.Image Is Nothing Then
                            items.Add(New cardDataString(cv.TBValue.Text, cv.TBStringRep.Text.Trim()))
                        Else
                            items.Add(New cardDataPicture(cv.TBValue.Text, cv.PBImgRep.Image))
                        End If
                    Next
                    Dim cardsCollection As cardDataCollection = New cardDataCollection()
                    cardsCollection.name = TBName.Text
                    cardsCollection.description = TBDescription.Text
                    cardsCollection.items = items
                    Dim bft As BinaryFormatter = New BinaryFormatter()
                    ' BinaryFormatter writes the whole object graph, so cardDataCollection and the
                    ' card classes must be serializable.
                    bft.Serialize(io, cardsCollection)
                End If
            End Using
        End If
    End Sub
End Class
