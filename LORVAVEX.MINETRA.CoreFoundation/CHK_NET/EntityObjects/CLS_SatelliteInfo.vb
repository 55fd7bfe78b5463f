' Holds one program's code, serial key, active and enabled flags, dates and version as plain
' properties. Constants in FieldName give the key for each property.
Namespace CHK_NET.EntityObjects
Public Class CLS_SatelliteInfo
    Public Class FieldName

        Public Const ProgramCode As String = "ProgramCode"

        Public Const SerialKey As String = "SerialKey"

        Public Const CreationDate As String = "CreationDate"

        Public Const IsActive As String = "IsActive"

        Public Const ExpirationDate As String = "ExpirationDate"

        Public Const Version As String = "Version"

        ''' <summary>
        ''' The six keys above equal their property names, but these two are generic codes:
        ''' VerificationDate uses FIELD06.
        ''' </summary>
        Public Const VerificationDate As String = "FIELD06"

        Public Const LicenseEnabled As String = "FIELD07"

    End Class

    Public Property ProgramCode As String

    Public Property SerialKey As String

    Public Property CreationDate As DateTime

    Public Property IsActive As Boolean

    Public Property ExpirationDate As DateTime

    Public Property Version As String

    Public Property VerificationDate As DateTime

    Public Property LicenseEnabled As Boolean
End Class
End Namespace
