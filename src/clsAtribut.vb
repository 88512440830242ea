' Holds one item's attributes; GetName builds its full name from Prefix and Name.
Public Class clsAtribut
    Friend Type As eItemType = eItemType.Item
    Public Name As String
    Public Text As String
    Public Prefix As String
    Public ParentPrefix As String
    Public ToolTip As String
    Public Visible As Boolean = True
    Public InheritPrefix As Boolean = False

    Friend DataType As eDataType = eDataType.Text
    Public DataLength As Integer
    Public DecLength As Integer

    Public Format As String = ""

    Public Function GetName() As String
        ' & treats Nothing as empty: Prefix "inv" and Name "No" give "invNo", and a missing Prefix
        ' gives just Name.
        Return Prefix & Name
    End Function
End Class
