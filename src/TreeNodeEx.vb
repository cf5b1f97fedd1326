''' <summary>
''' A tree node of the repeater list that records whether its child nodes have been added.
''' </summary>
Public Class TreeNodeEx
    Inherits TreeNode

    Public SubFoldersAdded As Boolean

    Public Sub New(ByVal text As String)
        MyBase.New(text)
    End Sub
End Class
