' Links one user to one group, with FieldName naming the columns; ClaveGroup and Iniciales have no
' column constant here.
Namespace ABCP.EntityObjects
    Public Class CLS_RelGroupUserInfo
        Public Class FieldName
            Public Const Id As String = "Id"
            Public Const GroupId As String = "Group_Id"
            Public Const UserId As String = "User_Id"
            Public Const Status As String = "Status"
            Public Const CreateDate As String = "Create_Date"
            Public Const CreateUser As String = "Create_User"
        End Class

        ''' <summary>
        ''' The attribute gives the enum the XML type name Estados under XmlSerializer; Active is 0,
        ''' so a new instance defaults to Active.
        ''' </summary>
        <System.Xml.Serialization.XmlType("Estados")>
        Public Enum eStatus
            Active
            Inactive
        End Enum

        Public Property Id As Int64
        Public Property GroupId As Int32
        Public Property UserId As Int32
        Public Property Status As eStatus
        Public Property CreateDate As DateTime
        Public Property CreateUser As Int32
        Public Property ClaveGroup As String
        Public Property Iniciales As String

    End Class
End Namespace
