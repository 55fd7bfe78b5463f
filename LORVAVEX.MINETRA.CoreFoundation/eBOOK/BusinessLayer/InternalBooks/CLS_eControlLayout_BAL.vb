' Stores and retrieves control layouts as XML, keyed by form name, layout name and an extra key,
' either as a shared default or as a per-user copy. It also describes itself to the book
' framework: GetBookStructure wraps the field list from GetTemplateFieldStruct into a book
' structure. Reads and writes are delegated to one data-layer object built in the constructor,
' whose connection string is exposed through ConnectionString. SaveUserLayout and
' SaveDefaultLayout first look up an existing record for the same key, then hand it to the private
' Save, which inserts or updates depending on the Id. GetLayoutXml resolves which XML to use and
' falls back to the default layout.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks

Namespace eBOOK.BusinessLayer.InternalBooks
    Public Class CLS_eControlLayout_BAL
        Inherits CLS_InternalBook
        Implements IInternalBook

#Region "Constants"
        ''' <summary>
        ''' Reported through Version and stamped on the template that GetBookStructure builds.
        ''' </summary>
        Public Const TemplateVersion As String = "1.0.0.0"
        ''' <summary>
        ''' Serves as the book name and description, and as the last segment of the business object
        ''' type name assembled in GetBookStructure.
        ''' </summary>
        Public Const m_BookName As String = "eControlLayout"
#End Region

#Region "Member of"
        ''' <summary>
        ''' Every data method below delegates to this one instance, so a connection string set once
        ''' through ConnectionString applies to all later calls.
        ''' </summary>
        Protected m_eControlLayout_DAL As CLS_eControlLayout_DAL
#End Region

#Region "Constructors"
        Sub New()
            m_eControlLayout_DAL = New CLS_eControlLayout_DAL()
        End Sub
#End Region

#Region "Properties"
        ''' <summary>
        ''' Has no backing field of its own; both accessors read and write the data-layer object's
        ''' connection string.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return m_eControlLayout_DAL.ConnectionString
            End Get
            Set(ByVal value As String)
                m_eControlLayout_DAL.ConnectionString = value
            End Set
        End Property

#Region "Interface"
        ''' <summary>
        ''' Declared Private, so BookName can only be reached through an IInternalBook reference,
        ''' not on this class directly.
        ''' </summary>
        Private ReadOnly Property _BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property
        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookName
            End Get
        End Property
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return TemplateVersion
            End Get
        End Property

        ''' <summary>
        ''' Constant True for this book, whatever data it holds.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property


#End Region

#End Region

#Region "Methods"

        ''' <summary>
        ''' Función para cargar la estructura del libro.
        ''' </summary>
        Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure Implements IInternalBook.GetBookStructure
            Try
                ' Builds the fully qualified name of the business object by appending m_BookName
                ' to the fixed namespace text.
                Dim BusinessObjectName As String = String.Format("LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks.{0}", m_BookName)
                Dim BookInfo As New CLS_BookInfo With {
                    .Name = m_BookName,
                    .Description = m_BookName,
                    .Status = CLS_BookInfo.eStatus.Active
                }
                Dim Template As New CLS_Template With {
                    .Version = TemplateVersion,
                    .Description = m_BookName,
                    .Fields = GetTemplateFieldStruct()
                }
                Return New CLS_BookStructure(AssemblyName, BookInfo, BusinessObjectName, Template)
            Catch ex As Exception
                ' Callers get only the message text with a Spanish prefix; the original exception
                ' is not attached as an inner exception.
                Dim strError As String = String.Format("Error al obtener la estructura del libro: {0}", ex.Message)
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try
        End Function

        ''' <summary>
        ''' Estructura de campos para construir la tabla dinámicamente.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            ' Five fields, all in section "E", are stacked in one column at X 5, with Y stepping
            ' by 21 (5, 26, 47, 68, 89) and TabIndex stepping by 4 (0, 4, 8, 12, 16); the
            ' collection keeps them in the order they are added.
            Dim oFieldCollection As New CLS_Template_Field_Collection
            Dim oTemplateFields As CLS_Template_Fields
            ' FormName and LayoutName are set as mandatory and ExtraKey as optional, which mirrors
            ' the three-part key the lookup methods take.
            oTemplateFields = New CLS_Template_Fields() With {
                .Description = "FormName",
                .SectionType = "E"c,
                .isMandatory = True,
                .FieldType = "System.String",
                .TabIndex = 0,
                .FieldName = "FormName",
                .Coord_X = 5,
                .Coord_Y = 5,
                .Width = 112
            }
            oFieldCollection.Add(oTemplateFields)

            oTemplateFields = New CLS_Template_Fields() With {
                .Description = "LayoutName",
                .SectionType = "E"c,
                .isMandatory = True,
                .FieldType = "System.String",
                .TabIndex = 4,
                .FieldName = "LayoutName",
                .Coord_X = 5,
                .Coord_Y = 26,
                .Width = 112
            }
            oFieldCollection.Add(oTemplateFields)

            oTemplateFields = New CLS_Template_Fields() With {
                .Description = "ExtraKey",
                .SectionType = "E"c,
                .isMandatory = False,
                .FieldType = "System.String",
                .TabIndex = 8,
                .FieldName = "ExtraKey",
                .Coord_X = 5,
                .Coord_Y = 47,
                .Width = 112
            }
            oFieldCollection.Add(oTemplateFields)
            ' Only this field sets a Length (5000) and a wider Width (200); it sets no isMandatory
            ' value, so it keeps whatever default the field class has.
            oTemplateFields = New CLS_Template_Fields() With {
                .Description = "LayoutXml",
                .SectionType = "E"c,
                .FieldType = "System.Xml.XmlDocument",
                .Length = 5000,
                .TabIndex = 12,
                .FieldName = "LayoutXml",
                .Coord_X = 5,
                .Coord_Y = 68,
                .Width = 200
            }
            oFieldCollection.Add(oTemplateFields)

            ' The field type here is a custom type name, unlike the System type names used by the
            ' other fields.
            oTemplateFields = New CLS_Template_Fields() With {
                .Description = "fha_cambio",
                .SectionType = "E"c,
                .FieldType = "TBSMinetraDateType",
                .TabIndex = 16,
                .FieldName = "fha_cambio",
                .Coord_X = 5,
                .Coord_Y = 89,
                .Width = 112
            }
            oFieldCollection.Add(oTemplateFields)

            Return oFieldCollection
        End Function

#Region "eControlLayout table"

        ''' <summary>
        ''' Obtiene el info de un layout
        ''' </summary>
        Public Function [GetEntityObject](ByVal Id As Integer) As CLS_eControlLayout_Info
            ' Thin pass-through to the data layer by numeric Id.
            Return m_eControlLayout_DAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Obtiene el info de un layout
        ''' </summary>
        Public Function GetDefaultLayout(ByVal FormName As String,
                                         ByVal LayoutName As String,
                                         ByVal ExtraKey As String) As CLS_eControlLayout_Info

            ' Looks up the shared record for the three-part key, with no user involved.
            Return m_eControlLayout_DAL.GetDefaultLayout(FormName, LayoutName, ExtraKey)
        End Function

        ''' <summary>
        ''' Obtiene el info de un layout
        ''' </summary>
        Public Function GetUserLayout(ByVal UserLogin As String,
                                         ByVal FormName As String,
                                         ByVal LayoutName As String,
                                         ByVal ExtraKey As String) As CLS_eControlLayout_Info

            ' Same key as GetDefaultLayout plus the user's login, which selects the per-user
            ' record.
            Return m_eControlLayout_DAL.GetUserLayout(UserLogin, FormName, LayoutName, ExtraKey)
        End Function

        ''' <summary>
        ''' Guarda un layout de usuario
        ''' </summary>
        Public Function SaveUserLayout(ByVal UserName As String, ByVal EntityObject As CLS_eControlLayout_Info) As Integer
            Try
                ' Reusing an existing record carries its Id into Save, so saving twice for the
                ' same user and key updates the record instead of inserting a second one. When no
                ' record is found, a fresh object is used, and Save inserts it if its Id is 0.
                Dim oInfo As CLS_eControlLayout_Info = GetUserLayout(UserName, EntityObject.FormName, EntityObject.LayoutName, EntityObject.ExtraKey)
                If oInfo Is Nothing Then
                    oInfo = New CLS_eControlLayout_Info()
                End If

                With oInfo
                    .FormName = EntityObject.FormName
                    .LayoutName = EntityObject.LayoutName
                    .ExtraKey = EntityObject.ExtraKey
                    .LayoutXml = EntityObject.LayoutXml
                    ' False marks the record as a user layout, as opposed to the default written
                    ' by SaveDefaultLayout.
                    .IsDefault = False
                End With

                ' Returns the Id reported by Save; 0 means an update affected no rows.
                Return Save(oInfo)

            Catch ex As Exception
                ' Save already prefixes its own errors, so a failure there surfaces with the
                ' prefix twice, as "Error al guardar el layout: Error al guardar el layout: ...".
                Throw New Exception(String.Format("Error al guardar el layout: {0}", ex.Message))
            End Try

        End Function

        ''' <summary>
        ''' Guarda un layout por default (por proyecto)
        ''' </summary>
        Public Function SaveDefaultLayout(ByVal EntityObject As CLS_eControlLayout_Info) As Integer
            Try
                ' Same find-or-create pattern as SaveUserLayout, but the lookup uses the default
                ' key without a user.
                Dim oInfo As CLS_eControlLayout_Info = GetDefaultLayout(EntityObject.FormName, EntityObject.LayoutName, EntityObject.ExtraKey)
                If oInfo Is Nothing Then
                    oInfo = New CLS_eControlLayout_Info()
                End If

                With oInfo
                    .FormName = EntityObject.FormName
                    .LayoutName = EntityObject.LayoutName
                    .ExtraKey = EntityObject.ExtraKey
                    .LayoutXml = EntityObject.LayoutXml
                    ' True marks this record as the shared default that GetLayoutXml falls back
                    ' to.
                    .IsDefault = True
                End With

                Return Save(oInfo)

            Catch ex As Exception
                Throw New Exception(String.Format("Error al guardar el layout: {0}", ex.Message))
            End Try

        End Function


        ''' <summary>
        ''' Salva un layout
        ''' </summary>
        Private Function Save(ByVal EntityObject As CLS_eControlLayout_Info) As Integer
            Try

                ' A Nothing argument raises an exception, which the Catch below wraps again with
                ' the save-error prefix.
                If Not EntityObject Is Nothing Then
                    ' An Id of 0 means a new record, and the result of Insert is returned as is.
                    If EntityObject.Id = 0 Then
                        Return m_eControlLayout_DAL.Insert(EntityObject)
                    Else
                        ' Update returns an affected-row count, so a positive count returns the
                        ' existing Id and zero returns 0 instead.
                        If (m_eControlLayout_DAL.Update(EntityObject)) > 0 Then
                            Return EntityObject.Id
                        Else
                            Return 0
                        End If
                    End If
                Else
                    Throw New Exception("No se ha definido el elemento a guardar")
                End If

            Catch ex As Exception
                Throw New Exception(String.Format("Error al guardar el layout: {0}", ex.Message))
            End Try
        End Function

        Public Function GetLayoutXml(ByVal FormName As String,
                                     ByVal LayoutName As String,
                                     ByVal ExtraKey As String) As String

            Try
                Dim oInfo As CLS_eControlLayout_Info = Nothing
                ' In design mode the default layout is read first; otherwise the current global
                ' user's own layout is read.
                If ModFunciones.DesignMode() Then
                    oInfo = GetDefaultLayout(FormName, LayoutName, ExtraKey)
                Else
                    oInfo = GetUserLayout(LORVAVEX.EVRERA.GLOBAL.gUsuario.Login, FormName, LayoutName, ExtraKey)
                End If
                ' A record with empty or whitespace XML counts as missing, so the search goes on
                ' to the fallback.
                If Not oInfo Is Nothing AndAlso Not String.IsNullOrWhiteSpace(oInfo.LayoutXml) Then
                    Return oInfo.LayoutXml
                End If


                ' Fallback: a user with no saved layout, or with blank XML, gets the default XML;
                ' if neither exists, the result is String.Empty. In design mode this repeats the
                ' same default lookup.
                oInfo = GetDefaultLayout(FormName, LayoutName, ExtraKey)
                If Not oInfo Is Nothing AndAlso Not String.IsNullOrWhiteSpace(oInfo.LayoutXml) Then
                    Return oInfo.LayoutXml
                End If

                Return String.Empty

            Catch
                Return String.Empty
            End Try
        End Function

        Public Function GetLayout_Fha_cambio(ByVal FormName As String,
                                  ByVal LayoutName As String,
                                  ByVal ExtraKey As String,
                                  ByVal isDefault As Boolean) As Date
            ' isDefault selects whether the change date comes from the default record or from a
            ' user record.
            Return m_eControlLayout_DAL.GetLayout_Fha_cambio(FormName, LayoutName, ExtraKey, isDefault)
        End Function

        Public Function GetDefaultLayoutId(ByVal FormName As String,
                                         ByVal LayoutName As String,
                                         ByVal ExtraKey As String) As Integer

            Return m_eControlLayout_DAL.GetDefaultLayoutId(FormName, LayoutName, ExtraKey)
        End Function

        Public Function GetUserLayoutId(ByVal UserLogin As String,
                                         ByVal FormName As String,
                                         ByVal LayoutName As String,
                                         ByVal ExtraKey As String) As Integer

            Return m_eControlLayout_DAL.GetUserLayoutId(UserLogin, FormName, LayoutName, ExtraKey)
        End Function

        Public Function ExistsDefaultLayout(ByVal FormName As String,
                                         ByVal LayoutName As String,
                                         ByVal ExtraKey As String) As Boolean

            ' Treats an Id above 0 as existing, so a returned 0 or a negative value counts as
            ' absent.
            Return m_eControlLayout_DAL.GetDefaultLayoutId(FormName, LayoutName, ExtraKey) > 0

        End Function

        Public Function ExistsUserLayout(ByVal UserLogin As String,
                                         ByVal FormName As String,
                                         ByVal LayoutName As String,
                                         ByVal ExtraKey As String) As Boolean

            ' Same rule as ExistsDefaultLayout, applied to the user-specific Id.
            Return m_eControlLayout_DAL.GetUserLayoutId(UserLogin, FormName, LayoutName, ExtraKey) > 0
        End Function

        Public Sub DeleteLayoutForms(ByVal FormName As String,
                                         ByVal LayoutName As String,
                                         ByVal ExtraKey As String)
            ' Takes only the three-part key and no user login, and passes it straight to the data
            ' layer.
            m_eControlLayout_DAL.DeleteLayoutForms(FormName, LayoutName, ExtraKey)
        End Sub
#End Region

#End Region

    End Class

End Namespace
