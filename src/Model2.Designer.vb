Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Entity.Core.EntityClient
Imports System.Data.Entity.Core.Objects
Imports System.Data.Entity.Core.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.ComponentModel


Public Class USZipInfoEntities1
    Inherits System.Data.Entity.Core.Objects.ObjectContext

    Private _USZipCodes As ObjectSet(Of USZipCode)

    '''<summary>
    '''Initializes a new USZipInfoEntities1 object using the connection string found in the 'USZipInfoEntities1' section of the application configuration file.
    '''</summary>
    Public Sub New()
        MyBase.New("name=USZipInfoEntities1", "USZipInfoEntities1")
        Me.ContextOptions.LazyLoadingEnabled = true
    End Sub

    '''<summary>
    '''Initialize a new USZipInfoEntities1 object.
    '''</summary>
    Public Sub New(ByVal connectionString As String)
        MyBase.New(connectionString, "USZipInfoEntities1")
        Me.ContextOptions.LazyLoadingEnabled = true
    End Sub

    '''<summary>
    '''Initialize a new USZipInfoEntities1 object.
    '''</summary>
    Public Sub New(ByVal connection As EntityConnection)
        MyBase.New(connection, "USZipInfoEntities1")
        Me.ContextOptions.LazyLoadingEnabled = true
    End Sub

    '''<summary>
    '''There are no comments for USZipCodes in the schema.
    '''</summary>
    Public ReadOnly Property USZipCodes() As ObjectSet(Of USZipCode)
        Get
            If (Me._USZipCodes Is Nothing) Then
                Me._USZipCodes = MyBase.CreateObjectSet(Of USZipCode)("USZipCodes")
            End If
            Return Me._USZipCodes
        End Get
    End Property

    '''<summary>
    '''Deprecated Method for adding a new object to the USZipCodes EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToUSZipCodes(ByVal zipCodeEntity As USZipCode)
        MyBase.AddObject("USZipCodes", zipCodeEntity)
    End Sub

End Class

'''<summary>
'''No Metadata Documentation available.
'''</summary>
<Serializable(),  _
 System.Data.Entity.Core.Objects.DataClasses.EdmEntityTypeAttribute(NamespaceName:="USZipInfoModel1", Name:="USZipCode"),  _
 DataContract(IsReference:=true)>  _
Public Class USZipCode
    Inherits System.Data.Entity.Core.Objects.DataClasses.EntityObject

    '''<summary>
    '''Create a new USZipCode object.
    '''</summary>
    '''<param name="id">Initial value of the ID property.</param>
    '''<param name="zipCode">Initial value of the ZipCode property.</param>
    '''<param name="zipCodeType">Initial value of the ZipCodeType property.</param>
    '''<param name="city">Initial value of the City property.</param>
    '''<param name="state">Initial value of the State property.</param>
    Public Shared Function CreateUSZipCode(ByVal id As Int32, ByVal zipCode As String, ByVal zipCodeType As String, ByVal city As String, ByVal state As String) As USZipCode
        Dim zipCodeEntity As USZipCode = New USZipCode()
        zipCodeEntity.ID = id
        zipCodeEntity.ZipCode = zipCode
        zipCodeEntity.ZipCodeType = zipCodeType
        zipCodeEntity.City = city
        zipCodeEntity.State = state
        Return zipCodeEntity
    End Function

    '''<summary>
    '''There are no comments for Property ID in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ID() As Int32
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Int32)
            If (Me._ID <> value) Then
                Me.ReportPropertyChanging("ID")
                Me._ID = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID")
            End If
        End Set
    End Property
    Private _ID As Int32

    '''<summary>
    '''There are no comments for Property ZipCode in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ZipCode() As String
        Get
            Return Me._ZipCode
        End Get
        Set(ByVal value As String)
            Me.ReportPropertyChanging("ZipCode")
            Me._ZipCode = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("ZipCode")
        End Set
    End Property
    Private _ZipCode As String

    '''<summary>
    '''There are no comments for Property ZipCodeType in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ZipCodeType() As String
        Get
            Return Me._ZipCodeType
        End Get
        Set(ByVal value As String)
            Me.ReportPropertyChanging("ZipCodeType")
            Me._ZipCodeType = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("ZipCodeType")
        End Set
    End Property
    Private _ZipCodeType As String

    '''<summary>
    '''There are no comments for Property City in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property City() As String
        Get
            Return Me._City
        End Get
        Set(ByVal value As String)
            Me.ReportPropertyChanging("City")
            Me._City = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("City")
        End Set
    End Property
    Private _City As String

    '''<summary>
    '''There are no comments for Property State in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property State() As String
        Get
            Return Me._State
        End Get
        Set(ByVal value As String)
            Me.ReportPropertyChanging("State")
            Me._State = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("State")
        End Set
    End Property
    Private _State As String

End Class
