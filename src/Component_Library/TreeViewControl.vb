Namespace Component_Library

    ''' <summary>
    ''' The main window's menu tree. Mirrored lays the tree out right to left; ReadOnly stops
    ''' renaming and (un)checking nodes; with CheckedParentsChild, checking a node checks its
    ''' children.
    ''' </summary>
    Public Class TreeViewControl
        Inherits TreeView

        Private _checkedParentsChild As Boolean
        Private _readOnly As Boolean

        Public Property CheckedParentsChild() As Boolean
            Get
                Return _checkedParentsChild
            End Get
            Set(ByVal value As Boolean)
                _checkedParentsChild = value
            End Set
        End Property

        Public Property Mirrored() As Boolean
            Get
                Return RightToLeftLayout
            End Get
            Set(ByVal value As Boolean)
                RightToLeftLayout = value
            End Set
        End Property

        Public Property [ReadOnly]() As Boolean
            Get
                Return _readOnly
            End Get
            Set(ByVal value As Boolean)
                _readOnly = value
            End Set
        End Property

        Protected Overrides Sub OnBeforeLabelEdit(ByVal e As NodeLabelEditEventArgs)
            ' The edit is cancelled before the base raises BeforeLabelEdit, so handlers see
            ' CancelEdit already set.
            If _readOnly Then e.CancelEdit = True
            MyBase.OnBeforeLabelEdit(e)
        End Sub

        Protected Overrides Sub OnBeforeCheck(ByVal e As TreeViewCancelEventArgs)
            ' A check state set from code arrives with Action Unknown. That is why ReadOnly blocks
            ' only mouse and keyboard checking, while code can still check nodes.
            If _readOnly AndAlso e.Action <> TreeViewAction.Unknown Then e.Cancel = True
            MyBase.OnBeforeCheck(e)
        End Sub

        Protected Overrides Sub OnAfterCheck(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterCheck(e)
            ' Setting child.Checked in CheckChildren raises AfterCheck with Action Unknown, so
            ' this guard keeps it from starting a second pass for each child.
            If _checkedParentsChild AndAlso e.Action <> TreeViewAction.Unknown Then CheckChildren(e.Node)
        End Sub

        ''' <summary>
        ''' Every descendant takes the node's state, so unchecking clears them too. For example,
        ''' checking a parent with two children that each have one child sets all four.
        ''' </summary>
        Private Shared Sub CheckChildren(ByVal node As TreeNode)
            For Each child As TreeNode In node.Nodes
                child.Checked = node.Checked
                CheckChildren(child)
            Next
        End Sub

    End Class

End Namespace
