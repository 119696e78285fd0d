' Holds an application's model number, revision, description and license flag, and sorts instances
' by model number and revision joined with a space through CompareTo and ModelNumberWithRev.
Imports System.Data.SqlClient
Imports ExpTreeLib
Imports System.ComponentModel

Public Class Application
    Implements IComparable
    Private _modelnumber As String
    Private _description As String
    Private _revision As String
    Private _licenseflag As Boolean

    ''' <summary>
    ''' Any omitted value defaults to an empty string, and the license flag starts False until
    ''' Licensed is set.
    ''' </summary>
    Sub New(Optional ByVal modelnumber As String = "", Optional ByVal revision As String = "", Optional ByVal description As String = "")
        _modelnumber = modelnumber
        _revision = revision
        _description = description
    End Sub

    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        ' Passing Nothing or any non-Application throws instead of returning an order.
        If Not (TypeOf (obj) Is Application) Then
            Throw New Exception("Object is not Application")
        End If

        Dim valuetocompare As Integer
        Dim myapp As Application

        ' Convert the object to be compared to an Application object.
        myapp = CType(obj, Application)

        ' The order is string-based, not numeric: "A100 2" sorts after "A100 10" because "2"
        ' follows "1".
        valuetocompare = ModelNumberWithRev.CompareTo(myapp.ModelNumberWithRev)
        Return valuetocompare
    End Function

    Public ReadOnly Property ModelNumberWithRev() As String
        Get
            ' An empty revision still leaves a trailing space, so "X1" becomes "X1 ".
            Return _modelnumber & " " & _revision
        End Get
    End Property


    Public Property ModelNumber() As String
        Get
            Return _modelnumber
        End Get
        Set(ByVal value As String)
            _modelnumber = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            _description = value
        End Set
    End Property

    Public Property Revision() As String
        Get
            Return _revision
        End Get
        Set(ByVal value As String)
            _revision = value
        End Set
    End Property

    Public Property Licensed() As Boolean
        Get
            Return _licenseflag
        End Get
        Set(ByVal value As Boolean)
            _licenseflag = value
        End Set
    End Property

End Class
