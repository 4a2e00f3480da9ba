' Shows HTML billboard content in a hosted browser control and saves billboard settings as XML.
' setData keeps content only when its size matches the control's billboardSize. It then writes the
' content into an HTML page in the working directory and points the browser at that file.
' BillboardMng holds refresh timing, the last update and a list of BillboardData entries, and
' serializes itself to a fixed file. isConnected is a shared probe that requests a fixed web
' address.
Imports System.Xml.Serialization
Imports System.Net

Public Enum billboardType
    htmlType
    picType
End Enum
Public Enum boardSizes
    s468x60
    s60x60
End Enum
Partial Public Class billboardHTML

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "properties"
    <ComponentModel.Browsable(True)> Public Property billboardSize() As boardSizes
        Get
            Return m_size
        End Get
        Set(ByVal Value As boardSizes)
            m_size = Value
            ' The browser is resized along with the enum, so s468x60 gives a browser 468 by 60
            ' pixels.
            Me.AxWebBrowser1.Size = getBoardSize(m_size)
        End Set
    End Property
#End Region

    Public Sub setData(ByVal data As String, ByVal boardSize As boardSizes)
        ' Data for any other size is dropped without notice, so a control fed many entries keeps
        ' only those matching its own size.
        If (boardSize = m_size) Then
            m_myData = data
            Call writeFile()
            Call refreshBillboard()
        End If
    End Sub
    '<summary>
    'calculates the size by predefined boardsizes enum
    '</summary>
    Protected Function getBoardSize(ByVal boardSize As boardSizes) As Size
        ' An enum value outside both cases falls through and returns the default Size, which is 0
        ' by 0.
        Select Case boardSize
            Case boardSizes.s468x60
                Return New Size(468, 60)
            Case boardSizes.s60x60
                Return New Size(60, 60)
        End Select

    End Function
    Protected Sub writeFile()
        ' The name comes from the control's Name, so two billboards sharing a Name in one
        ' directory write to the same file.
        m_savedFile = Environment.CurrentDirectory & "\" & Me.Name & "_bb.html"
        Dim sw As New System.IO.StreamWriter(m_savedFile)
        Dim bodyStr As String
        ' Zero margins and no scrolling let the content fill the sized browser edge to edge.
        bodyStr = "<body scroll=""NO"" leftmargin=""0"" rightmargin=""0"" marginwidth=""0"" marginheight=""0"" bottommargin=""0"" topmargin=""0"">"
        sw.Write("<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"">" & vbCrLf & _
                                         "<html>" & vbCrLf & "<HEAD>" & vbCrLf & _
                "</HEAD>" & vbCrLf & bodyStr & vbCrLf)
        ' m_myData is written unchanged, so it must already be markup that fits inside a body
        ' element.
        sw.Write(m_myData)
        sw.Write(vbCrLf & "</body></html>")
        sw.Close()
    End Sub
    Public Sub refreshBillboard()
        ' m_savedFile is set only by writeFile, so this needs an earlier setData call whose
        ' size matched.
        Me.AxWebBrowser1.Navigate(m_savedFile)
    End Sub
    '<summary>
    'checks that the internet can be reached
    '</summary>
    Public Shared Function isConnected() As Boolean
        Dim myHttpWebRequest As HttpWebRequest
        Dim myHttpWebResponse As HttpWebResponse
        Try
            myHttpWebRequest = CType(HttpWebRequest.Create("http://www.cnn.com"), HttpWebRequest)
            myHttpWebResponse = CType(myHttpWebRequest.GetResponse(), HttpWebResponse)
            ' A failed request throws and is caught below, so it also yields False.
            Return myHttpWebResponse.StatusCode = HttpStatusCode.OK
        Catch ex As Exception
            Return False
        Finally
            ' The response is closed whether the status check ran or an exception was raised.
            If myHttpWebResponse IsNot Nothing Then
                myHttpWebResponse.Close()
            End If
            myHttpWebResponse = Nothing
        End Try
    End Function
    Protected m_myData As String
    Protected m_savedFile As String
    Protected m_size As boardSizes
End Class
<System.Serializable(), XmlInclude(GetType(BillboardData))> Public Class BillboardMng
    ' used to update billboards data
    <XmlIgnore()> Public refetchEvery As TimeSpan
    Public lastUpdate As DateTime
    Public updateAddres As String
    ''' <summary>
    ''' XmlInclude on the class lets the serializer write the BillboardData items held in this
    ''' ArrayList.
    ''' </summary>
    Public billboardsData As ArrayList
    ' The XML serializer writes a TimeSpan as an empty element, so refetchEvery is saved as its ticks.
    Public Property refetchEveryTicks() As Long
        Get
            Return refetchEvery.Ticks
        End Get
        Set(ByVal Value As Long)
            refetchEvery = New TimeSpan(Value)
        End Set
    End Property
    Sub save()
        Dim serializer As New XmlSerializer(GetType(BillboardMng))
        ' The path is relative, so the file lands in the current directory and each save
        ' overwrites it.
        Using writer As New System.IO.StreamWriter("admanager.txt")
            serializer.Serialize(writer, Me)
        End Using
    End Sub
End Class
<System.Serializable()> Public Class BillboardData
    Public boardSize As boardSizes
    Public dataStr As String
    Public boardType As billboardType
End Class
