' Finds plug-ins and checks that they can be created. GetPlugins scans the folder of the running
' assembly for DLLs matching "Wla*.*.dll", loads each one, and records every public, non-abstract
' class implementing IPlugInInterface as a CPlugInInterface with its file path and type name.
' CreateInstance later builds that type by name and returns Nothing on any failure. IsPlugInExist
' combines the two steps.
Option Explicit On

Imports System
Imports System.Reflection
Imports System.IO
Imports System.Collections
Imports WlaSystem.Common

Namespace PlugIn.Common
''' <summary>
''' プラグイン・インターフェース機能管理クラス
''' </summary>
''' <remarks></remarks>
Public Class CPlugInInterfaceManager

#Region "定数"

    Const mcstrDllFolder As String = "."

#End Region

#Region "フィールド"

    Private mstrLocation As String

    Private mstrClassName As String

#End Region

    Public Sub New()

    End Sub

    Public Function IsPlugInExist() As Boolean

        Dim blnExist As Boolean = False
        ' GetPlugins runs before the Try, so a CException it throws reaches the caller without
        ' being wrapped twice.
        Dim objPlugInfaces As CPlugInInterface() = GetPlugins()

        Try
            Dim plugin As CPlugInInterface
            ' The loop does not stop at the first success, so this check instantiates every
            ' plug-in it found.
            For Each plugin In objPlugInfaces
                'インターフェースのインスタンスを作成
                Dim pi As IPlugInInterface = plugin.CreateInstance()
                'インスタンスを作成できた時
                If (pi IsNot Nothing) Then
                    blnExist = True
                End If
            Next plugin

            Return (blnExist)

        Catch ex As Exception
            Throw New CException(ex, DalrivoWlaRetrnCode.ErrorLogOutput)
        End Try

    End Function

    Public Function GetPlugins() As CPlugInInterface()

        Dim list As New ArrayList

        Dim interfaceName As String = GetType(IPlugInInterface).FullName

        Try

            'デバッグ実行時、デフォルトでは検索するフォルダがbin\Debug\になってしまう不具合を回避するため、実行中のDLLファイルの場所を取得する
            ' Plug-ins are searched only in this assembly's own folder, not its subfolders.
            Dim pluginFolder As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            If (Not Directory.Exists(pluginFolder)) Then
                Throw New ApplicationException("プラグインフォルダ""" & pluginFolder & """が見つかりませんでした。")
            End If
            Dim dllName As String
            ' A name such as "WlaSample.Report.dll" matches, since the pattern needs the Wla
            ' prefix and a dot before ".dll".
            For Each dllName In Directory.GetFiles(pluginFolder, "Wla*.*.dll")
                ' A DLL that cannot be loaded, or whose types cannot be listed, is skipped and the
                ' scan goes on.
                Try
                    Dim asm As Assembly = Assembly.LoadFrom(dllName)
                    Dim typ As Type
                    'アセンブリに含まれるすべての型について調べる
                    For Each typ In asm.GetTypes()
                        'クラスか調べる
                        If ((typ.IsClass) AndAlso _
                            (typ.IsPublic) AndAlso _
                            (Not typ.IsAbstract) AndAlso _
                            (typ.GetInterface(interfaceName) IsNot Nothing)) Then
                            ' Stored as the full path, so CreateInstance finds it whatever the
                            ' current directory is.
                            list.Add(New CPlugInInterface(dllName, typ.FullName))
                        End If
                    Next typ
                Catch
                End Try
            Next dllName

            ' With no matches, the result is an empty array, not Nothing.
            Return CType(list.ToArray(GetType(CPlugInInterface)), CPlugInInterface())

        Catch ex As Exception
            Throw New CException(ex, DalrivoWlaRetrnCode.ErrorLogOutput)
        End Try

    End Function

End Class

Public Class CPlugInInterface

#Region "フィールド"

    Private mstrLocation As String

    Private mstrClassName As String

#End Region

#Region "プロパティー"

    Public ReadOnly Property Location() As String
        Get
            Return mstrLocation
        End Get
    End Property

    Public ReadOnly Property ClassName() As String
        Get
            Return mstrClassName
        End Get
    End Property

#End Region

    Public Sub New( _
        ByVal Location As String, _
        ByVal ClassName As String)

        mstrLocation = Location
        mstrClassName = ClassName

    End Sub

    ''' <summary>
    ''' A class name that is not found makes CreateInstance return Nothing. A type that does not
    ''' implement the interface makes CType throw, and the Catch turns that into Nothing as well.
    ''' </summary>
    Public Function CreateInstance() As IPlugInInterface

        'Assemblyをロードして操作するクラスのインスタンスを作成
        Try
            CreateInstance = CType( _
                Assembly.LoadFrom(Location).CreateInstance(ClassName), _
                IPlugInInterface)
        Catch
            CreateInstance = Nothing
        End Try

    End Function

End Class

End Namespace
