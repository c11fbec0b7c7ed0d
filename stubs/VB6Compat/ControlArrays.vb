' Stand-in for the control arrays of the VB6 compatibility library
' (Microsoft.VisualBasic.Compatibility.VB6.LabelArray, ButtonArray, CheckBoxArray), which is not
' to be had off Windows. Only the members the designers and forms of this program call.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>Controls of one kind, each under a Short index; raises Click for any of them.</summary>
    Public MustInherit Class ControlArrayBase(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly items As New Dictionary(Of Short, T)
        Private ReadOnly indexes As New Dictionary(Of T, Short)

        ''' <summary>
        ''' Only Click, and CheckStateChanged in CheckBoxArray, are forwarded from the members in
        ''' this stub. The library's control arrays also raise the members' other events.
        ''' </summary>
        Public Event Click As EventHandler

        Protected Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub SetIndex(o As T, index As Short)
            items(index) = o
            indexes(o) = index
            AddHandler o.Click, AddressOf OnMemberClick
            HookEvents(o)
        End Sub

        Public Function GetIndex(o As T) As Short
            Return indexes(o)
        End Function

        Default Public ReadOnly Property Item(index As Short) As T
            Get
                Return items(index)
            End Get
        End Property

        Protected Overridable Sub HookEvents(o As T)
        End Sub

        Private Sub OnMemberClick(sender As Object, e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub
    End Class

    Public Class LabelArray
        Inherits ControlArrayBase(Of Label)
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits ControlArrayBase(Of Button)
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class CheckBoxArray
        Inherits ControlArrayBase(Of CheckBox)

        Public Event CheckStateChanged As EventHandler

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookEvents(o As CheckBox)
            AddHandler o.CheckStateChanged, AddressOf OnMemberCheckStateChanged
        End Sub

        Private Sub OnMemberCheckStateChanged(sender As Object, e As EventArgs)
            RaiseEvent CheckStateChanged(sender, e)
        End Sub
    End Class

End Namespace
