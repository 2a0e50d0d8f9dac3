''' <summary>
''' Extends CComponent with a String name and a Char name, each kept in a private field and read or
''' replaced through unvalidated properties.
''' </summary>
Public Class AminoAcid
    Inherits CComponent

    Private mstrNameThree As String
    Private mcharNameOne As Char

    Public Property NameThree As String
        Get
            ' Assigning to the property name sets the Get result, so nothing checks for Nothing or
            ' empty.
            NameThree = mstrNameThree
        End Get
        Set(value As String)
            mstrNameThree = value
        End Set
    End Property

    Public Property NameOne As Char
        Get
            NameOne = mcharNameOne
        End Get
        Set(value As Char)
            mcharNameOne = value
        End Set
    End Property
End Class
