Imports System.Runtime.Serialization
Imports sydevik.memoryLib

''' <summary>
''' Lets File > Open create only the types a card deck (.mem file) is made of; a file that names
''' any other type is refused with a SerializationException.
''' </summary>
Public Class deckBinder
    Inherits SerializationBinder

    Protected Shared m_deckTypes As Type() = {GetType(cardDataCollection), GetType(cardDataString), _
        GetType(cardDataPicture), GetType(cardData.e_cardType), GetType(ArrayList), GetType(Bitmap)}

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        For Each t As Type In m_deckTypes
            If t.FullName = typeName Then
                Return t
            End If
        Next
        Throw New SerializationException("A card deck holds no " & typeName)
    End Function
End Class
