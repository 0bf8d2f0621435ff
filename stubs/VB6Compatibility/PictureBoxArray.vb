' Stand-in for the control array of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility),
' which is not to be had here. Only the members that frmMain and frmViewEdit call.
Option Strict On
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' PictureBoxes kept by index. Element 0 is the designer's box; Load(i) makes a new box like it on
    ''' the same parent, hidden until shown. An index that is not loaded throws.
    ''' </summary>
    Public Class PictureBoxArray
        Inherits Component
        Implements ISupportInitialize, IEnumerable

        Public Event MouseDown As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event Move As EventHandler

        Private ReadOnly m_Items As New SortedList(Of Short, PictureBox)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub SetIndex(ByVal o As PictureBox, ByVal Index As Short)
            m_Items(Index) = o
            AddHandler o.MouseDown, AddressOf Element_MouseDown
            AddHandler o.MouseMove, AddressOf Element_MouseMove
            AddHandler o.MouseUp, AddressOf Element_MouseUp
            AddHandler o.Move, AddressOf Element_Move
        End Sub

        Public Function GetIndex(ByVal o As PictureBox) As Short
            Return m_Items.Keys(m_Items.IndexOfValue(o))
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As PictureBox
            Get
                Return m_Items(Index)
            End Get
        End Property

        Public Sub Load(ByVal Index As Short)
            If m_Items.ContainsKey(Index) Then Throw New ArgumentException("Control array element " & Index & " is already loaded.")
            Dim model As PictureBox = m_Items(0)
            Dim pb As New PictureBox
            ' In this stub only size, location, border style, back color, size mode and image are
            ' copied from element 0; the compatibility library's Load copies the model's
            ' properties more widely.
            pb.Size = model.Size
            pb.Location = model.Location
            pb.BorderStyle = model.BorderStyle
            pb.BackColor = model.BackColor
            pb.SizeMode = model.SizeMode
            pb.Image = model.Image
            pb.Visible = False
            If model.Parent IsNot Nothing Then model.Parent.Controls.Add(pb)
            SetIndex(pb, Index)
        End Sub

        Public Sub Unload(ByVal Index As Short)
            If Index = 0 Then Throw New ArgumentException("Element 0 was made at design time and can't be unloaded.")
            Dim pb As PictureBox = m_Items(Index)
            m_Items.Remove(Index)
            If pb.Parent IsNot Nothing Then pb.Parent.Controls.Remove(pb)
            pb.Dispose()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New List(Of PictureBox)(m_Items.Values).GetEnumerator()
        End Function

        Private Sub Element_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            RaiseEvent MouseDown(sender, e)
        End Sub

        Private Sub Element_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
            RaiseEvent MouseMove(sender, e)
        End Sub

        Private Sub Element_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            RaiseEvent MouseUp(sender, e)
        End Sub

        Private Sub Element_Move(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Move(sender, e)
        End Sub
    End Class
End Namespace
