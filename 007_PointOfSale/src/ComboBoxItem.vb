''' <summary>
''' Holds a mutable pair of an Int32 ID and a Name string. The constructor sets both, and either can
''' be changed later through its property. It does not override ToString.
''' </summary>
Public Class ComboBoxItem
    Private mID As Int32
    Private mName As String

    Public Sub New(ByVal id As Int32, ByVal name As String)
        mID = id
        mName = name
    End Sub

    Public Property ID() As Int32
        Get
            Return mID
        End Get
        Set(ByVal value As Int32)
            mID = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property
End Class
