' A plain holder for a plug-in's display name, the location of its file and the name of the class
' to create. Values are stored exactly as given, with no checks, and the empty constructor leaves
' all three as empty strings.
Option Explicit On

Namespace PlugIn
''' <summary>
''' プラグインのファイル名をプラグイン名称と分けて設定できるクラス
''' 
''' </summary>
''' <remarks></remarks>
Public Class CPlugInInfo

#Region "変数"

    ''' <summary>フィールド：プラグイン名</summary> 
    Private mstrPlugInName As String = ""
    ''' <summary>フィールド：場所</summary> 
    Private mstrLocation As String = ""
    ''' <summary>フィールド：クラス名</summary> 
    Private mstrClassName As String = ""

#End Region

#Region "プロパティー"

    Public Property PlugInName() As String
        Get
            Return Me.mstrPlugInName
        End Get
        Set(ByVal Value As String)
            Me.mstrPlugInName = Value
        End Set
    End Property          ' プラグイン名

    Public Property Location() As String
        Get
            Return Me.mstrLocation
        End Get
        Set(ByVal Value As String)
            Me.mstrLocation = Value
        End Set
    End Property          ' 場所

    Public Property ClassName() As String
        Get
            Return Me.mstrClassName
        End Get
        Set(ByVal Value As String)
            Me.mstrClassName = Value
        End Set
    End Property          ' クラス名

#End Region

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sets all three values at once. The parameters share their names with the properties but are
    ''' written straight to the backing fields.
    ''' </summary>
    Public Sub New(ByVal PlugInName As String, _
                   ByVal Location As String, _
                   ByVal ClassName As String)

        Me.mstrPlugInName = PlugInName
        Me.mstrLocation = Location
        Me.mstrClassName = ClassName

    End Sub

End Class
End Namespace
