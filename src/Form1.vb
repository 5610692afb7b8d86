Imports System.Math
Imports System.Resources
Imports System.ComponentModel
Partial Public Class Form1
    Inherits Form

    Private components As IContainer

    Public ndatcolumn As Integer = 67
    Public softname As String = "Brilanix IGBT simulator"
    ''' <summary>
    ''' Field initializers run in declaration order, so this must stay above the arrays it sizes;
    ''' otherwise they get upper bound -1 and are empty. A value of 1 gives one slot each.
    ''' </summary>
    Public confidential As Integer = 1

    Public datecol As Integer = 66
    Private numform As Integer = 8
    Dim f4 As New Form4
    Private newlb As New List(Of Label)
    Dim fsttag As Boolean = True
    Dim control(confidential - 1)()
    Public allmsg(confidential - 1)()()() As String
    Public allctrtext(confidential - 1)()()() As String
    Public alltips(confidential - 1)()()() As String
    Public allmsgname(confidential - 1)()() As String
    Public allctrname(confidential - 1)()() As String
    Public allctrmv(confidential - 1)()() As Boolean
    Public url(confidential - 1)()() As Dictionary(Of String, String)

    Public msg(confidential - 1) As Dictionary(Of String, String)
    Public ctrtext(confidential - 1)() As String
    Public tips(confidential - 1)() As String

    Public index0 As Integer = -1
    ' The last copied or cut grid range, as dgvhandle.getselectedcells gives it.
    Dim copyrange As Integer()()
    ' The number of module types in data.
    Public ntype As Integer
    ' The module data field that each of cob(0) to cob(4) shows.
    Dim cobindex As Integer()
    ''' <summary>
    ''' Upper bound numform - 1 gives 8 slots, 0 to 7.
    ''' </summary>
    Public drivecon(numform - 1)() As String

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base cleanup run even if releasing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

''' <summary>
''' State that Form1 sets and Form2 reads: the calculation kind (0 one point, 1 dynamic, 2 sweep)
''' and the five input-error texts that Label24_TextChanged builds.
''' </summary>
Public Module calcstate
    Public caltag As Integer
    Public dataread_errmsg As String()
End Module
