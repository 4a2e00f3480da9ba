Imports System.Runtime.Serialization.Formatters.Binary
Imports sydevik.memoryLib

Public Class gameBuilderTests

    ''' <summary>
    ''' Returns the pair number of each card row, in the panel's order; the two rows of one pair
    ''' share a number.
    ''' </summary>
    Protected Shared Function pairNumbers(ByVal items As Panel) As String()
        Return items.Controls.OfType(Of dataEntry)().Select(Function(d) d.TBValue.Text).ToArray()
    End Function

    Protected Shared Function readDeck(ByVal fileName As String) As cardDataCollection
        Using s As Stream = File.OpenRead(fileName)
            Return CType(New BinaryFormatter().Deserialize(s), cardDataCollection)
        End Using
    End Function

    Public Shared Function pictureFile() As String
        Dim fileName As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".bmp")
        ' Call is needed to run a method on a New expression as a statement; the 4 by 3 size is
        ' checked again once the deck is saved.
        Call New Bitmap(4, 3).Save(fileName, Imaging.ImageFormat.Bmp)
        Return fileName
    End Function

    ''' <summary>
    ''' Returns only a unique path; the file itself is created by whatever saves to it.
    ''' </summary>
    Public Shared Function deckFile() As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".mem")
    End Function

    Protected Shared Sub checkSavedDeck(ByVal deck As cardDataCollection)
        Assert.Equal("my deck", deck.name)
        Assert.Equal("two pairs", deck.description)
        ' Pair 0 (the pictures) sits at positions 0 and 2 and pair 1 (the text) at positions 1 and
        ' 3, so each pair's first card is listed before its partners.
        Assert.Equal({0, 1, 0, 1}, deck.items.Cast(Of cardData)().Select(Function(c) c.ID).ToArray())
        Assert.Equal(New Size(4, 3), CType(deck.items(2), cardDataPicture).image().Size)
        ' The text typed as "  cat " comes back without its spaces.
        Assert.Equal("cat", CType(deck.items(3), cardDataString).str())
        Assert.True(sydevik.memory.memoryBoard.isValid(deck.items))
    End Sub

    <Fact>
    Public Sub AddingAndDeletingPairsRenumbersThem()
        Using form As New sydevik.gameBuilder.gameBuilder()
            form.Show()
            For i As Integer = 1 To 3
                form.BAdd1.PerformClick()
            Next
            ' Each click adds one pair as two rows, so three clicks number the rows 0, 0, 1, 1, 2,
            ' 2.
            Assert.Equal({"0", "0", "1", "1", "2", "2"}, pairNumbers(form.PItems))
            ' The control at index 5 is a delete button; removing its pair renumbers the rest from
            ' 0 and leaves one button per remaining pair.
            CType(form.PItems.Controls(5), Button).PerformClick()
            Assert.Equal({"0", "0", "1", "1"}, pairNumbers(form.PItems))
            Assert.Equal(2, form.PItems.Controls.OfType(Of Button)().Count())
        End Using
        ' The panel is checked the same way, inside a shown host form.
        Using host As New Form(), panel As New sydevik.gameBuilder.gameBuilderPanel()
            host.Controls.Add(panel)
            host.Show()
            panel.BAdd1.PerformClick()
            panel.BAdd1.PerformClick()
            CType(panel.PItems.Controls(2), Button).PerformClick()
            Assert.Equal({"0", "0"}, pairNumbers(panel.PItems))
        End Using
    End Sub

    ''' <summary>
    ''' Fills a builder with a picture pair (replacing what it held) and a text pair through its
    ''' buttons, saves it and checks the saved deck.
    ''' </summary>
    Protected Shared Sub saveAndCheckDeck(ByVal addPair As Button, ByVal addPictures As Button, ByVal items As Panel, ByVal name As TextBox, ByVal description As TextBox, ByVal save As Action)
        ' The file dialog's name box receives the quoted path of a new 4 by 3 bitmap.
        Using New dialogAnswer("""" & pictureFile() & """")
            addPictures.PerformClick()
        End Using
        addPair.PerformClick()
        ' The picture pair's two rows come first, so skipping two reaches the rows of the text
        ' pair just added.
        For Each card As dataEntry In items.Controls.OfType(Of dataEntry)().Skip(2)
            card.TBStringRep.Text = "  cat "
        Next
        name.Text = "my deck"
        description.Text = "two pairs"
        Dim saved As String = deckFile()
        Using New dialogAnswer(saved)
            save()
        End Using
        checkSavedDeck(readDeck(saved))
    End Sub

    <Fact>
    Public Sub PicturesAndTextAreSavedAsADeck()
        Using form As New sydevik.gameBuilder.gameBuilder()
            form.Show()
            ' A pair is added first, so the picture pair has one to replace.
            form.BAdd1.PerformClick()
            saveAndCheckDeck(form.BAdd1, form.BAddMultiPics, form.PItems, form.TBName, form.TBDescription, AddressOf form.BSave.PerformClick)
        End Using
        Using host As New Form(), panel As New sydevik.gameBuilder.gameBuilderPanel()
            host.Controls.Add(panel)
            host.Show()
            panel.BAdd1.PerformClick()
            saveAndCheckDeck(panel.BAdd1, panel.BAddMultiPics, panel.PItems, panel.TBName, panel.TBDescription, AddressOf panel.saveCardDeck)
        End Using
    End Sub

    <Fact>
    Public Sub CloseClosesTheBuilder()
        Using form As New sydevik.gameBuilder.gameBuilder()
            ' ShowDialog blocks until the form closes, so Close is clicked from the Shown event;
            ' it ends the dialog with Cancel.
            AddHandler form.Shown, Sub() form.BClose.PerformClick()
            Assert.Equal(DialogResult.Cancel, form.ShowDialog())
        End Using
    End Sub
End Class
