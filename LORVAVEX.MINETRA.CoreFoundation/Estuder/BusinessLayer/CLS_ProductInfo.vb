' Reads and saves the single stored product record through the data layer. Save inserts when Id is
' 0 and updates otherwise. After the write it reports the saved version to the license service for
' the configured project code. The parameterless Save first stamps the running application's
' product version onto the stored record.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net

Namespace Estuder.BusinessLayer
	Public Class CLS_ProductInfo

		Public Const EstuderExeFile As String = "Estuder.exe"

		Public Property ConnectionString() As String
			Get
				Return Me.m_dac.ConnectionString
			End Get
			Set(ByVal value As String)
				Me.m_dac.ConnectionString = value
			End Set
		End Property

        Private m_dac As New LORVAVEX.MINETRA.CoreFoundation.Estuder.DataLayer.CLS_ProductInfo
		''' <summary>
		''' Recupera fila principal como objeto
		''' </summary>
		Public Function GetEntityObject() As EntityObjects.CLS_ProductInfo
			Return Me.m_dac.GetEntityObject
		End Function

		Public Function Save(ProductInfo As EntityObjects.CLS_ProductInfo) As Integer

			Try
				Dim Result As Integer = 0
				' A Nothing argument is rejected here, and the outer Catch rewraps the error with
				' the "Can't save record" prefix.
				If ProductInfo Is Nothing Then Throw New Exception("No se seleccionó que hacer")
				If ProductInfo.Id = 0 Then
					Result = Me.m_dac.Insert(ProductInfo)
				Else
					Result = Me.m_dac.Update(ProductInfo)
				End If
				' Reporting the version is best-effort: license proxy errors are swallowed, so a
				' completed database write still returns its result.
				Try
                    Dim _svrclient As New LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
					_svrclient.LicenseServiceActive()
					_svrclient.UpdateProjectVersion(CONFIG.ProjectCode, ProductInfo.EstuderVersion)
                Catch ex As Exception
				End Try
				Return Result
            Catch ex As Exception
				Dim Msg As String = String.Format("Can't save record. Error: {0}", ex.Message)
				Console.WriteLine(Msg)
				Throw New Exception(Msg)
			End Try
		End Function

		Public Function Save() As Integer

			' Any failure, including a Nothing record from the data layer, ends in -1. When the
			' version string is empty nothing is saved, but the stored Id is still returned.
			Try
				Dim _version = Application.ProductVersion
                Dim _productinfo As EntityObjects.CLS_ProductInfo = Me.m_dac.GetEntityObject()
				If Not String.IsNullOrEmpty(_version) Then
                    _productinfo.EstuderVersion = _version
					Save(_productinfo)
				End If
                Return _productinfo.Id
            Catch
            End Try

			Return -1

		End Function

	End Class
End Namespace
