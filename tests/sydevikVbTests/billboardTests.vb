Imports System.Xml.Serialization
Imports sydevik.cBillboard

Public Class billboardTests

    ''' <summary>
    ''' Exposes the protected path of the file the billboard last wrote its data to, which stays
    ''' Nothing until data is accepted.
    ''' </summary>
    Protected Class shownBillboard
        Inherits billboardHTML

        Public ReadOnly Property savedFile() As String
            Get
                Return m_savedFile
            End Get
        End Property
    End Class

    <Fact>
    Public Sub DataOfTheBoardsSizeIsWrittenAndShown()
        Using board As New shownBillboard()
            ' A GUID formatted with "N" is 32 hex digits without hyphens, so every run gets a
            ' board name of its own.
            board.Name = "bbTest" & Guid.NewGuid().ToString("N")
            board.billboardSize = boardSizes.s60x60
            ' The data's size, 468x60, differs from the board's 60x60, so nothing is written and
            ' savedFile stays Nothing.
            board.setData("<b>Big</b> sale", boardSizes.s468x60)
            Assert.Null(board.savedFile)
            ' With matching sizes the HTML is written to the file unchanged, while the browser
            ' shows only its text, with the tags removed and &amp; decoded to &.
            board.setData("<b>Big</b> sale &amp; more", boardSizes.s60x60)
            Assert.Contains("<b>Big</b> sale &amp; more", File.ReadAllText(board.savedFile))
            Assert.Equal("Big sale & more", board.AxWebBrowser1.Text)
            File.Delete(board.savedFile)
        End Using
    End Sub

    <Fact>
    Public Sub BillboardSizeSizesTheBrowser()
        Using board As New billboardHTML()
            board.billboardSize = boardSizes.s468x60
            ' Each size value gives the browser its named pixel size; for example, s468x60 becomes
            ' 468 by 60.
            Assert.Equal(New Size(468, 60), board.AxWebBrowser1.Size)
            board.billboardSize = boardSizes.s60x60
            Assert.Equal(New Size(60, 60), board.AxWebBrowser1.Size)
        End Using
    End Sub

    <Fact>
    Public Sub SavedBillboardsReadBack()
        Dim data As New BillboardData()
        data.boardSize = boardSizes.s60x60
        data.dataStr = "<i>ad</i>"
        data.boardType = billboardType.htmlType
        Dim mng As New BillboardMng()
        mng.updateAddres = "http://127.0.0.1/ads"
        mng.refetchEvery = TimeSpan.FromHours(6)
        mng.billboardsData = New ArrayList({data})
        ' save writes the manager as XML to admanager.txt in the current folder, and the test
        ' reads it back here with a plain XmlSerializer.
        mng.save()
        Dim read As BillboardMng
        Using s As Stream = File.OpenRead("admanager.txt")
            read = CType(New XmlSerializer(GetType(BillboardMng)).Deserialize(s), BillboardMng)
        End Using
        Dim readData As BillboardData = CType(read.billboardsData(0), BillboardData)
        Assert.Equal("http://127.0.0.1/ads", read.updateAddres)
        Assert.Equal(TimeSpan.FromHours(6), read.refetchEvery)
        Assert.Equal(boardSizes.s60x60, readData.boardSize)
        Assert.Equal("<i>ad</i>", readData.dataStr)
        File.Delete("admanager.txt")
    End Sub
End Class
