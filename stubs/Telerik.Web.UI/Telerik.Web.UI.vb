' Stand-in for Telerik.Web.UI, the commercial Telerik ASP.NET AJAX controls, which no package
' registry serves. It holds only the members the page calls: plain containers, and a tree of
' checkboxes that renders as nested lists, reads its ticks back from a post and keeps each node's
' state in view state.
Imports System.Collections.Specialized
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    ''' <summary>A plain container: renders its children.</summary>
    Public Class RadCodeBlock
        Inherits Control
    End Class

    ''' <summary>Renders nothing; the page only sets its timeout.</summary>
    Public Class RadScriptManager
        Inherits Control

        Public Property AsyncPostBackTimeout As Integer
    End Class

    ''' <summary>A panel. It is no naming container, so the controls inside keep their IDs.</summary>
    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    Public Enum AnimationType
        None
        OutQuint
    End Enum

    Public Class AnimationSettings
        Public Property Type As AnimationType
        Public Property Duration As Integer
    End Class

    ''' <summary>A control with a colour that lasts across postbacks.</summary>
    Public Class ControlItem
        Inherits Control

        Public Property ForeColor As Color
            Get
                Return GetState("ForeColor", Color.Empty)
            End Get
            Set(value As Color)
                ViewState("ForeColor") = value
            End Set
        End Property

        Protected Function GetState(Of T)(key As String, defaultValue As T) As T
            Dim value As Object = ViewState(key)
            Return If(value Is Nothing, defaultValue, CType(value, T))
        End Function
    End Class

    ''' <summary>
    ''' One node of a tree. Its child nodes are its child controls. Text, Value and ImageUrl are set
    ''' anew on every request; Checked, Enabled and ToolTip last across postbacks.
    ''' </summary>
    Public Class RadTreeNode
        Inherits ControlItem

        Public Property Text As String = ""
        Public Property Value As String = ""
        Public Property ImageUrl As String = ""
        Public Property Expanded As Boolean
        Public ReadOnly Property Nodes As New RadTreeNodeCollection(Me)

        Public Property Checked As Boolean
            Get
                Return GetState("Checked", False)
            End Get
            Set(value As Boolean)
                ViewState("Checked") = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return GetState("Enabled", True)
            End Get
            Set(value As Boolean)
                ViewState("Enabled") = value
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return GetState("ToolTip", "")
            End Get
            Set(value As String)
                ViewState("ToolTip") = value
            End Set
        End Property
    End Class

    Public Class RadTreeNodeCollection
        Private ReadOnly _owner As Control

        Public Sub New(owner As Control)
            _owner = owner
        End Sub

        Public Sub Add(node As RadTreeNode)
            _owner.Controls.Add(node)
        End Sub
    End Class

    ''' <summary>
    ''' A tree of nodes with a checkbox each. Every box posts under the tree's UniqueID with its
    ''' node's Value; a box left unticked is absent from the post, and a disabled box is never
    ''' posted, so a disabled node keeps the state it had.
    ''' </summary>
    Public Class RadTreeView
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Property Skin As String
        Public Property CausesValidation As Boolean = True
        Public Property CheckChildNodes As Boolean
        Public Property CheckBoxes As Boolean
        Public Property MultipleSelect As Boolean
        Public ReadOnly Property Nodes As New RadTreeNodeCollection(Me)
        Public ReadOnly Property CollapseAnimation As New AnimationSettings
        Public ReadOnly Property ExpandAnimation As New AnimationSettings

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        ''' <summary>Searches the whole tree; Nothing when no node has the value.</summary>
        Public Function FindNodeByValue(value As String) As RadTreeNode
            Return FindNode(Controls, value)
        End Function

        Private Shared Function FindNode(nodes As ControlCollection, value As String) As RadTreeNode
            For Each node As RadTreeNode In nodes
                If node.Value = value Then Return node
                Dim found As RadTreeNode = FindNode(node.Controls, value)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            ' Asks for LoadPostData on the next post even when no box at all is ticked.
            Page.RegisterRequiresPostBack(Me)
        End Sub

        Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            If CheckBoxes Then ApplyPost(Controls, If(postCollection.GetValues(UniqueID), New String() {}))
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub

        ''' <summary>
        ''' Takes each enabled node's tick from the post. With CheckChildNodes, a node whose tick
        ''' changed gives its new state to every node beneath it.
        ''' </summary>
        Private Sub ApplyPost(nodes As ControlCollection, ticked As String())
            For Each node As RadTreeNode In nodes
                Dim posted As Boolean = Array.IndexOf(ticked, node.Value) >= 0
                If node.Enabled AndAlso posted <> node.Checked Then
                    node.Checked = posted
                    If CheckChildNodes Then
                        CheckAll(node.Controls, posted)
                        Continue For
                    End If
                End If
                ApplyPost(node.Controls, ticked)
            Next
        End Sub

        Private Shared Sub CheckAll(nodes As ControlCollection, value As Boolean)
            For Each node As RadTreeNode In nodes
                node.Checked = value
                CheckAll(node.Controls, value)
            Next
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            RenderNodes(writer, Controls)
        End Sub

        Private Sub RenderNodes(writer As HtmlTextWriter, nodes As ControlCollection)
            writer.RenderBeginTag(HtmlTextWriterTag.Ul)
            For Each node As RadTreeNode In nodes
                writer.RenderBeginTag(HtmlTextWriterTag.Li)
                If node.ToolTip <> "" Then writer.AddAttribute(HtmlTextWriterAttribute.Title, node.ToolTip)
                If Not node.ForeColor.IsEmpty Then writer.AddStyleAttribute(HtmlTextWriterStyle.Color, ColorTranslator.ToHtml(node.ForeColor))
                writer.RenderBeginTag(HtmlTextWriterTag.Label)
                If CheckBoxes Then
                    writer.AddAttribute(HtmlTextWriterAttribute.Type, "checkbox")
                    writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
                    writer.AddAttribute(HtmlTextWriterAttribute.Value, node.Value)
                    If node.Checked Then writer.AddAttribute(HtmlTextWriterAttribute.Checked, "checked")
                    If Not node.Enabled Then writer.AddAttribute(HtmlTextWriterAttribute.Disabled, "disabled")
                    writer.RenderBeginTag(HtmlTextWriterTag.Input)
                    writer.RenderEndTag()
                End If
                If node.ImageUrl <> "" Then
                    writer.AddAttribute(HtmlTextWriterAttribute.Src, ResolveUrl(node.ImageUrl))
                    writer.AddAttribute(HtmlTextWriterAttribute.Alt, "")
                    writer.RenderBeginTag(HtmlTextWriterTag.Img)
                    writer.RenderEndTag()
                End If
                writer.WriteEncodedText(node.Text)
                writer.RenderEndTag()
                If node.Controls.Count > 0 Then RenderNodes(writer, node.Controls)
                writer.RenderEndTag()
            Next
            writer.RenderEndTag()
        End Sub
    End Class

End Namespace
