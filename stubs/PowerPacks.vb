' Stand-in for the Visual Basic PowerPacks DataRepeater control, which is not to be had here.
' It makes one row per item of its data source by copying the controls of its ItemTemplate,
' and raises DrawItem for each row so the form can fill it in.

Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public Class DataRepeaterItem
        Inherits Panel

        Private m_ItemIndex As Integer = -1

        Public ReadOnly Property ItemIndex() As Integer
            Get
                Return m_ItemIndex
            End Get
        End Property

        Friend Sub SetItemIndex(ByVal index As Integer)
            m_ItemIndex = index
        End Sub
    End Class

    Public Class DataRepeaterItemEventArgs
        Inherits EventArgs

        Private ReadOnly m_Item As DataRepeaterItem

        Public Sub New(ByVal dataRepeaterItem As DataRepeaterItem)
            m_Item = dataRepeaterItem
        End Sub

        Public ReadOnly Property DataRepeaterItem() As DataRepeaterItem
            Get
                Return m_Item
            End Get
        End Property
    End Class

    Public Class DataRepeater
        Inherits Panel

        Private ReadOnly m_ItemTemplate As New DataRepeaterItem()
        Private m_DataSource As Object

        Public Event DrawItem(ByVal sender As Object, ByVal e As DataRepeaterItemEventArgs)

        Public Sub New()
            AutoScroll = True
        End Sub

        ' The row pattern: the form adds controls to it; it is never shown itself.
        Public ReadOnly Property ItemTemplate() As DataRepeaterItem
            Get
                Return m_ItemTemplate
            End Get
        End Property

        ''' <summary>
        ''' Rows are built only when DataSource is set, so changes made to the list afterwards add
        ''' or remove no rows here, unlike the PowerPacks control, which follows its data source's
        ''' list changes.
        ''' </summary>
        Public Property DataSource() As Object
            Get
                Return m_DataSource
            End Get
            Set(ByVal value As Object)
                m_DataSource = value
                BuildRows()
            End Set
        End Property

        Private Function ItemCount() As Integer
            If m_DataSource Is Nothing Then Return 0
            If TypeOf m_DataSource Is ICollection Then Return CType(m_DataSource, ICollection).Count
            If TypeOf m_DataSource Is System.ComponentModel.IListSource Then Return CType(m_DataSource, System.ComponentModel.IListSource).GetList().Count
            Dim n As Integer = 0
            For Each o As Object In CType(m_DataSource, IEnumerable)
                n += 1
            Next
            Return n
        End Function

        Private Sub BuildRows()
            SuspendLayout()
            Dim old As New List(Of Control)
            For Each c As Control In Controls
                old.Add(c)
            Next
            Controls.Clear()
            For Each c As Control In old
                c.Dispose()
            Next
            Dim rows As New List(Of DataRepeaterItem)
            For i As Integer = 0 To ItemCount() - 1
                Dim row As New DataRepeaterItem()
                row.SetItemIndex(i)
                row.Size = m_ItemTemplate.Size
                row.BackColor = m_ItemTemplate.BackColor
                row.Location = New Point(0, i * m_ItemTemplate.Height + AutoScrollPosition.Y)
                ' Only the properties in CopiedProperties and the template's Click handlers carry
                ' over to a row. The template controls' DataBindings are not copied, so rows show
                ' no bound data unless DrawItem fills them in, whereas the PowerPacks control
                ' binds each item's controls to that item's record.
                For Each c As Control In m_ItemTemplate.Controls
                    row.Controls.Add(CopyControl(c))
                Next
                Controls.Add(row)
                rows.Add(row)
            Next
            ResumeLayout()
            For Each row As DataRepeaterItem In rows
                RaiseEvent DrawItem(Me, New DataRepeaterItemEventArgs(row))
            Next
        End Sub

        Private Shared ReadOnly CopiedProperties() As String = {"Name", "Location", "Size", "Text", "Font", "ForeColor", "BackColor", "BorderStyle",
            "TextAlign", "AutoSize", "Enabled", "TabIndex", "Tag", "ReadOnly", "UseVisualStyleBackColor", "Visible"}

        ' A new control of the same type with the template's look, whose Click raises the handlers
        ' wired on the template control, with the copy as sender.
        Private Shared Function CopyControl(ByVal template As Control) As Control
            Dim copy As Control = CType(Activator.CreateInstance(template.GetType()), Control)
            For Each name As String In CopiedProperties
                Dim p As PropertyInfo = template.GetType().GetProperty(name, BindingFlags.Public Or BindingFlags.Instance)
                If p IsNot Nothing AndAlso p.CanRead AndAlso p.CanWrite Then p.SetValue(copy, p.GetValue(template, Nothing), Nothing)
            Next
            AddHandler copy.Click, AddressOf New ClickForwarder(template).Forward
            Return copy
        End Function

        Private Class ClickForwarder
            Private ReadOnly m_Template As Control

            Public Sub New(ByVal template As Control)
                m_Template = template
            End Sub

            Public Sub Forward(ByVal sender As Object, ByVal e As EventArgs)
                Dim handlers As [Delegate] = TemplateClickHandlers(m_Template)
                If handlers IsNot Nothing Then handlers.DynamicInvoke(sender, e)
            End Sub
        End Class

        ' The Click handlers stored on a control (Component.Events under the Control's Click key).
        Private Shared Function TemplateClickHandlers(ByVal c As Control) As [Delegate]
            Dim key As Object = Nothing
            For Each fieldName As String In New String() {"EventClick", "ClickEvent"}
                Dim f As FieldInfo = GetType(Control).GetField(fieldName, BindingFlags.Static Or BindingFlags.NonPublic)
                If f IsNot Nothing Then key = f.GetValue(Nothing) : Exit For
            Next
            If key Is Nothing Then Return Nothing
            Dim events As System.ComponentModel.EventHandlerList = CType(GetType(System.ComponentModel.Component).GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(c, Nothing), System.ComponentModel.EventHandlerList)
            Return events(key)
        End Function
    End Class

End Namespace
