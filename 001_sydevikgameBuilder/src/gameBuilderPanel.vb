' Builds a deck of matched card pairs on a panel and saves it to a file. Two parallel lists hold
' the two cards of each pair. Every add, delete or picture batch changes the lists and then calls
' resetItems, which rebuilds the panel from them: it numbers each pair, lays out the two columns
' and adds a delete button per row. saveCardDeck reads those numbers back, turns each card into
' text or picture data and writes the named deck with BinaryFormatter.
Imports sydevik.memoryLib
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary


Public Class gameBuilderPanel

    Sub New()
        ' wywołanie wymagane przez naszym projektantem.
        InitializeComponent()

        ' Tutaj należy dodać wszelkie kody inicjujące po wywołaniu metody InitializeComponent.

    End Sub
    ''' <summary>
    ''' m_items1 and m_items2 are kept parallel: index c in each holds the two cards of pair c, so
    ''' every add or removal must touch both lists at the same index.
    ''' </summary>
    Protected m_items1 As New ArrayList()
    Protected m_items2 As New ArrayList()
    Private Sub BAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAdd1.Click
        addPair()
    End Sub
    ''' <summary>
    ''' Appends a blank card to each list, then rebuilds so the new pair gets the next number and
    ''' its own X button.
    ''' </summary>
    Protected Sub addPair()
        Dim ed1 As dataEntry = New dataEntry()
        Dim ed2 As dataEntry = New dataEntry()
        m_items1.Add(ed1)
        m_items2.Add(ed2)
        resetItems()
    End Sub
    ''' <summary>
    ''' Empties only the lists; the old cards stay on the panel until the next resetItems disposes
    ''' them.
    ''' </summary>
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
        PItems.Controls.Clear()

        Dim ed1, ed2 As dataEntry
        Dim b As Button
        For c As Integer = 0 To m_items1.Count - 1

            ed1 = m_items1(c)
            ed2 = m_items2(c)
            ' Both cards of a pair get the row index as their value, so numbers stay consecutive
            ' after a delete; saveCardDeck parses this text back with CInt.
            ed1.TBValue.Text = c
            ed2.TBValue.Text = c

            ed1.Location = computeLocation(ed1, c, 0)
            ed2.Location = computeLocation(ed2, c, 1)
            PItems.Controls.Add(ed1)
            PItems.Controls.Add(ed2)


            'add X
            b = New Button()
            ' Tag holds the row this button deletes, and it stays correct because every rebuild
            ' makes new buttons with fresh indices.
            b.Tag = c
            b.Text = "X"
            b.Height = 30
            b.Width = 30
            b.Location = computeLocation(b, ed1, c)
            PItems.Controls.Add(b)
            AddHandler b.Click, AddressOf delCard_Click

        Next
    End Sub

    Private Sub delCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim b As Button = CType(sender, Button)


        ' Removing at the same index in both lists keeps the pairs aligned. The rebuild then
        ' renumbers the rows, so with pairs 0 to 2, deleting 1 turns the old pair 2 into 1.
        m_items1.RemoveAt(b.Tag)
        m_items2.RemoveAt(b.Tag)

        resetItems()
    End Sub
    Protected Function computeLocation(ByVal c As dataEntry, ByVal i As Integer, ByVal clm As Integer) As Point
        ' Column 0 starts at x=31 and column 1 at 41 plus the card width. With a card height of
        ' 40, row 2 sits at y=85.
        Return New Point(31 + 10 * clm + c.Width * clm, c.Height * i + 5)
    End Function
    Protected Function computeLocation(ByVal b As Button, ByVal cv As dataEntry, ByVal i As Integer) As Point
        ' The X button goes at x=1, on its row's height, in the 30-pixel strip left of the first
        ' column.
        Return New Point(1, cv.Height * i + 5)
    End Function
    Public Sub saveCardDeck()
        'pobranie i ew wyświetlenie okienka 'zapisz plik'
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            'uzyskanie strumienia saveFileDialog1.openFile

            Using io As IO.Stream = SaveFileDialog1.OpenFile()
                If io IsNot Nothing Then

                    'utworzenie cardDataCollection

                    Dim lst As ArrayList = New ArrayList()
                    ' Every first-column card is written before any second-column card, so the two
                    ' cards of a pair share a value. A card with a picture is saved as picture
                    ' data and its text is ignored.
                    For Each item As dataEntry In m_items1

                        If (item.PBImgRep.Image Is Nothing) Then
                            lst.Add(New cardDataString(CInt(item.TBValue.Text), item.TBStringRep.Text.Trim()))
                        Else
                            lst.Add(New cardDataPicture(CInt(item.TBValue.Text), item.PBImgRep.Image))
                        End If
                    Next
                    For Each item As dataEntry In m_items2

                        If (item.PBImgRep.Image Is Nothing) Then
                            lst.Add(New cardDataString(CInt(item.TBValue.Text), item.TBStringRep.Text.Trim()))
                        Else
                            lst.Add(New cardDataPicture(CInt(item.TBValue.Text), item.PBImgRep.Image))
                        End If
                    Next

                    Dim cdc As New cardDataCollection()
                    cdc.name = TBName.Text
                    cdc.description = TBDescription.Text
                    cdc.items = lst

                    'użycie BinaryFormatter, żeby serializować cardDataCollection do strumienia
                    Dim formatter As New BinaryFormatter()
                    formatter.Serialize(io, cdc)

                End If
            End Using
        End If

    End Sub


    Private Sub BAddMultiPics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAddMultiPics.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The selected files replace all current pairs, one pair per file, with both cards
            ' showing the same picture.
            clearAllItems()
            Dim ed1, ed2 As dataEntry
            For Each fn As String In OpenFileDialog1.FileNames
                ed1 = New dataEntry()
                ed2 = New dataEntry()
                ed1.uploadPicture(fn)
                ed2.uploadPicture(fn)
                m_items1.Add(ed1)
                m_items2.Add(ed2)
            Next
            resetItems()
        End If
    End Sub
End Class
