''' <summary>
''' A sidebar list: one button per item, stacked from the top, each showing its ImageList image
''' above its text. Clicking a button raises ItemClick with that button's item.
''' </summary>
Public Class ButtonListBar
    Inherits System.Windows.Forms.Panel

    Public Event ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Private ReadOnly m_Items As New ButtonListBarItemCollection(Me)

    Public Property ButtonWidth() As Integer = 120

    Public Property ImageList() As ImageList

    Public ReadOnly Property Items() As ButtonListBarItemCollection
        Get
            Return m_Items
        End Get
    End Property

    Friend Sub AddButton(ByVal Item As ButtonListBarItem)
        Dim Btn As New Button
        Btn.Text = Item.Text
        Btn.ImageList = ImageList
        Btn.ImageIndex = Item.ImageIndex
        Btn.TextImageRelation = TextImageRelation.ImageAboveText
        Btn.FlatStyle = FlatStyle.Flat
        Btn.Size = New Size(ButtonWidth, 56)
        Btn.Location = New Point(0, (m_Items.Count - 1) * Btn.Height + AutoScrollPosition.Y)
        AddHandler Btn.Click, Sub() RaiseEvent ItemClick(Me, New ItemClickEventArgs(Item))
        Controls.Add(Btn)
    End Sub
End Class

Public Class ButtonListBarItemCollection
    Inherits List(Of ButtonListBarItem)

    Private ReadOnly m_Owner As ButtonListBar

    Friend Sub New(ByVal Owner As ButtonListBar)
        m_Owner = Owner
    End Sub

    ''' <summary>
    ''' Adds each item of the array in turn; the Nothing that ends the array is passed over.
    ''' </summary>
    Public Overloads Sub Add(ByVal Items() As ButtonListBarItem)
        For Each Item As ButtonListBarItem In Items
            If Item IsNot Nothing Then
                MyBase.Add(Item)
                m_Owner.AddButton(Item)
            End If
        Next
    End Sub
End Class

Public Class ButtonListBarItem
    Public Text As String
    Public ImageIndex As Integer

    Public Sub New(ByVal Text As String, ByVal ImageIndex As Integer)
        Me.Text = Text
        Me.ImageIndex = ImageIndex
    End Sub
End Class

Public Class ItemClickEventArgs
    Inherits EventArgs

    Public ReadOnly Item As ButtonListBarItem

    Public Sub New(ByVal Item As ButtonListBarItem)
        Me.Item = Item
    End Sub
End Class
