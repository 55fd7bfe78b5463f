' Exposes the per-MAC login retry counter as shared pass-through calls, where callers read the
' count, increase it or reset it along with equipment info, and can check whether the backing
' table exists. No state is kept here, and every result comes straight from
' DataLayer.CLS_LockTable.
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects

Namespace ABCP.BusinessLayer
    Public Class CLS_LockTable


#Region "Shared (DataObject)"

        Public Shared Function ExitsTable() As Boolean
            Return DataLayer.CLS_LockTable.ExitsTable
        End Function

        Public Shared Function GetLoginRetries(MAC As String) As Integer
            Return DataLayer.CLS_LockTable.GetLoginRetries(MAC)
        End Function

        Public Shared Function IncreaseLoginRetries(MAC As String, Info_Equipo As String) As Boolean
            Return DataLayer.CLS_LockTable.IncreaseLoginRetries(MAC, Info_Equipo)
        End Function

        Public Shared Function ResetLoginRetries(MAC As String, Info_Equipo As String) As Boolean
            Return DataLayer.CLS_LockTable.ResetLoginRetries(MAC, Info_Equipo)
        End Function


#End Region

#Region "Shared (BusinessObject)"


#End Region

    End Class
End Namespace
