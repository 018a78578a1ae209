' Holds one row of htTimKiemTruong as a plain object, with a backing field per property and no
' logic of its own. TimKiemTruong_BLL fills it: ThemTuDong_TruongTimKiem sets STT, FieldID,
' FieldGroup, WTable and FieldType. TimKiemTruong_DAL then reads it to build the stored-procedure
' parameters. The defaults below are what gets sent for any property the caller leaves unset.
Imports GarviLin.Catalogue
Imports GarviLin.Entity
Imports GarviLin.Machine
Imports GarviLin.BLL

Public Class TimKiemTruong
    ''' <summary>
    ''' None of the DAL methods read this field, because update and delete take the row id as a
    ''' separate argument.
    ''' </summary>
    Private mID As Integer = 0
    ''' <summary>
    ''' This is the group the row belongs to, and it matches the FieldGroup filter in
    ''' Reports.Load_TruongTimKiem_List.
    ''' </summary>
    Private mFieldGroup As Integer = 0
    ''' <summary>
    ''' Sort position: Reports orders search fields by STT, and ThemTuDong_TruongTimKiem numbers
    ''' each new row one above the previous value, starting from the number it is given.
    ''' </summary>
    Private mSTT As Integer = 0
    ''' <summary>
    ''' String fields start as empty strings rather than Nothing, so an object left partly filled
    ''' still sends an empty string for FieldName, DTable, DFieldID and DFieldName.
    ''' </summary>
    Private mFieldName As String = ""
    Private mFieldStatistic As Boolean = False
    ''' <summary>
    ''' Holds the column name, and CheckExist_TimKiemTruong looks rows up by this value alone.
    ''' </summary>
    Private mFieldID As String = ""
    ''' <summary>
    ''' ThemTuDong_TruongTimKiem sets this to 1 for each column it adds.
    ''' </summary>
    Private mFieldType As Integer = 0
    Private mDTable As String = ""
    Private mDFieldID As String = ""
    Private mDFieldName As String = ""
    ''' <summary>
    ''' When rows are generated automatically, this is set to the name of the view whose columns
    ''' were read.
    ''' </summary>
    Private mWTable As String = ""
    ''' <summary>
    ''' Insert_TimKiemTruong and Update_TimKiemTruong pass none of LTable through RField, so values
    ''' set in these fields do not reach those stored procedures.
    ''' </summary>
    Private mLTable As String = ""
    Private mMTable As String = ""
    Private mRTable As String = ""
    Private mLField As String = ""
    Private mMField As String = ""
    Private mM1Field As String = ""
    Private mRField As String = ""
    Private mFieldSelect As Integer = 0

    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property

    Public Property FieldGroup() As Integer
        Get
            Return mFieldGroup
        End Get
        Set(ByVal value As Integer)
            mFieldGroup = value
        End Set
    End Property

    Public Property STT() As Integer
        Get
            Return mSTT
        End Get
        Set(ByVal value As Integer)
            mSTT = value
        End Set
    End Property

    Public Property FieldName() As String
        Get
            Return mFieldName
        End Get
        Set(ByVal value As String)
            mFieldName = value
        End Set
    End Property

    Public Property FieldStatistic() As Boolean
        Get
            Return mFieldStatistic
        End Get
        Set(ByVal value As Boolean)
            mFieldStatistic = value
        End Set
    End Property

    Public Property FieldID() As String
        Get
            Return mFieldID
        End Get
        Set(ByVal value As String)
            mFieldID = value
        End Set
    End Property

    Public Property FieldType() As Integer
        Get
            Return mFieldType
        End Get
        Set(ByVal value As Integer)
            mFieldType = value
        End Set
    End Property

    Public Property DTable() As String
        Get
            Return mDTable
        End Get
        Set(ByVal value As String)
            mDTable = value
        End Set
    End Property

    Public Property DFieldID() As String
        Get
            Return mDFieldID
        End Get
        Set(ByVal value As String)
            mDFieldID = value
        End Set
    End Property

    Public Property DFieldName() As String
        Get
            Return mDFieldName
        End Get
        Set(ByVal value As String)
            mDFieldName = value
        End Set
    End Property

    Public Property WTable() As String
        Get
            Return mWTable
        End Get
        Set(ByVal value As String)
            mWTable = value
        End Set
    End Property

    Public Property LTable() As String
        Get
            Return mLTable
        End Get
        Set(ByVal value As String)
            mLTable = value
        End Set
    End Property

    Public Property MTable() As String
        Get
            Return mMTable
        End Get
        Set(ByVal value As String)
            mMTable = value
        End Set
    End Property

    Public Property RTable() As String
        Get
            Return mRTable
        End Get
        Set(ByVal value As String)
            mRTable = value
        End Set
    End Property

    Public Property LField() As String
        Get
            Return mLField
        End Get
        Set(ByVal value As String)
            mLField = value
        End Set
    End Property

    Public Property MField() As String
        Get
            Return mMField
        End Get
        Set(ByVal value As String)
            mMField = value
        End Set
    End Property

    Public Property M1Field() As String
        Get
            Return mM1Field
        End Get
        Set(ByVal value As String)
            mM1Field = value
        End Set
    End Property

    Public Property RField() As String
        Get
            Return mRField
        End Get
        Set(ByVal value As String)
            mRField = value
        End Set
    End Property

    Public Property FieldSelect() As Integer
        Get
            Return mFieldSelect
        End Get
        Set(ByVal value As Integer)
            mFieldSelect = value
        End Set
    End Property
End Class
