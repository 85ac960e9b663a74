' Holds one picture file and all its instances, keyed by picture path, and collects integer copy
' result codes that CopyMsg turns into a status line. AddInstance must run before FirstInstance or
' FixRotation. The first added instance alone decides whether FixRotation asks for a rotation.
Option Strict On
Imports CommonLibrary
Imports System.IO

''' <summary>
''' Responsible for handling all file related activities except get a list of all files which is handled in CommonLibrary.imageInfo
''' </summary>
Public Class clsFile
    ''' <summary>
    ''' Codes gathered in CopyResults. CopyMsg has text only for COPY_ROTATE_SUCCESS, COPY_SUCCESS
    ''' and COPY_PROCESSING_ERROR, so the other codes alone give an empty message.
    ''' </summary>
    Public Const COPY_SUCCESS As Integer = &H0
    Public Const COPY_ROTATE_SUCCESS As Integer = &H1
    Public Const COPY_FAIL_MULTISOURCE As Integer = &H2
    Public Const COPY_FAIL_DESTINATIONEXISTS As Integer = &H3
    Public Const COPY_PROCESSING_ERROR As Integer = &H4
    Public Const COPY_FAIL_SIZE As Integer = &H5

    Private cResults As List(Of Integer)
    Private sExistingTarget As String
    Private sName As String
    Private sTargetPath As String = ""

    ''' <summary>
    ''' True only when the first instance has orientation 3, 6 or 8, AutoRotate is on, and the
    ''' extension is .jpg or .jpeg in any case. Any error, such as having no instance yet, gives
    ''' False.
    ''' </summary>
    Public Function FixRotation(ByVal oOptions As clsOptions) As Boolean
        Try
            Select Case Me.FirstInstance.PictureOrientation
                Case 3, 6, 8
                    Return oOptions.AutoRotate AndAlso (Path.GetExtension(Me.FirstInstance.PicturePath).ToLower = ".jpg" OrElse _
                        Path.GetExtension(Me.FirstInstance.PicturePath).ToLower = ".jpeg")
                Case Else
                    Return False
            End Select

        Catch ex As Exception

            Return False
        End Try
    End Function

    Public Property CopyResults() As List(Of Integer)
        Get
            If IsNothing(cResults) Then cResults = New List(Of Integer)
            Return cResults
        End Get
        Set(ByVal value As List(Of Integer))
            cResults = value
        End Set
    End Property



    Public ReadOnly Property CopyMsg() As String
        Get
            Dim sb As New System.Text.StringBuilder("")

            ' Checks run in priority order, so a list holding both success codes reports the
            ' rotation.
            If CopyResults.Contains(COPY_ROTATE_SUCCESS) Then
                sb.Append("Picture rotated and copied.")

            ElseIf CopyResults.Contains(COPY_SUCCESS) Then
                sb.Append("Picture copied.")

            ElseIf CopyResults.Contains(COPY_PROCESSING_ERROR) Then
                sb = New System.Text.StringBuilder("File faild to process")

            End If


            Return sb.ToString

        End Get
    End Property

    Public Property ExistingTarget() As String
        Get
            Return sExistingTarget
        End Get
        Set(ByVal value As String)
            sExistingTarget = value
        End Set
    End Property


    Public Property Name() As String
        Get
            Return Me.sName
        End Get
        Set(ByVal value As String)
            Me.sName = value
        End Set
    End Property

    Public Property TargetPath() As String
        Get
            Return sTargetPath
        End Get
        Set(ByVal value As String)
            sTargetPath = value
        End Set
    End Property

    Private cInstances As Dictionary(Of String, picInfo)
    Public ReadOnly Property Instances() As Dictionary(Of String, picInfo)
        Get
            If IsNothing(cInstances) Then cInstances = New Dictionary(Of String, picInfo)
            Return cInstances
        End Get
    End Property

    Public ReadOnly Property InstanceCount() As Integer
        Get
            Return Me.Instances.Count
        End Get
    End Property

    Public ReadOnly Property FirstInstance() As picInfo
        Get
            Try
                ' Reads the backing field directly. Before any AddInstance this fails on Nothing,
                ' or on the empty first key, and the error is rethrown.
                Return cInstances(Me.s1stKey)

            Catch ex As Exception
                Throw ex

            End Try
        End Get
    End Property

    Public Function AddInstance(ByVal oInstance As picInfo) As Boolean
        Try
            If IsNothing(cInstances) Then cInstances = New Dictionary(Of String, picInfo)
            Dim sKey As String = oInstance.PicturePath
            ' Keys are picture paths, so adding the same path twice throws to the caller.
            ' Otherwise the method always returns True.
            cInstances.Add(sKey, oInstance)

            ' Only the instance that makes the count one becomes the first key. Later additions
            ' never change FirstInstance.
            If cInstances.Count = 1 Then s1stKey = sKey

            Return True

        Catch ex As Exception
            Throw ex

        End Try
    End Function

    Private s1stKey As String = ""
    Public ReadOnly Property FirstKey() As String
        Get
            Return s1stKey
        End Get
    End Property


End Class
