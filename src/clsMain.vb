' Builds a navigation tree from the M_Menu table and removes the current login's network entry on
' logout. CreateMenu loads the rows whose Parent is 'Top' in SortSeq order and adds each one as a
' root node. AddNode then recursively queries each node's children by matching Parent to that
' node's Code, so the depth of the tree follows the Parent chain stored in the table. Every query
' runs through clsConnection.gf_ExecuteDataset.
Imports System.Data.SQLClient
Public Class clsMain
    Inherits clsData

    ''%************************************************************************************************
    ''% Description:       creates the menu tree which is dynamically created 
    ''%                    from the M_Menu table
    ''%
    ''% Command Parameters :   ByVal tvTree As TreeView Used to Dynamically create the menu tree
    ''%                         
    ''% Returns:           A Boolean Value
    ''%+***********************************************************************************************

    Public Function CreateMenu(ByVal tvTree As System.Windows.Forms.TreeView) As Boolean

        Dim DsMenu As DataSet
        Dim gsSQLString As String

        ' Only root rows are selected, and SortSeq sets the order of the root nodes because nodes
        ' are appended in row order.
        gsSQLString = "SELECT * FROM M_MENU WHERE Parent='Top' " _
                        & " ORDER BY SortSeq "
        DsMenu = clsConnection.gf_ExecuteDataset(gsSQLString)

        With DsMenu.Tables(0)

            For i As Integer = 0 To .Rows.Count - 1
                If .Rows(i).Item("Parent") = "Top" Then

                    tvTree.Nodes.Add(.Rows(i).Item("Code"), .Rows(i).Item("Description"))
                    ' The node is fetched back by its key, the Code value just used, so AddNode
                    ' can attach children under it; root nodes are given no Tag.
                    Dim MyNodes As System.Windows.Forms.TreeNode = tvTree.Nodes.Item(.Rows(i).Item("Code"))

                    'Recurisve Call
                    AddNode(.Rows(i).Item("Code"), MyNodes)
                End If
            Next i
        End With
    End Function

  
    ''' <summary>
    ''' Adds one child node for each row whose Parent equals sCode, storing the row's Form value in
    ''' the node's Tag, then recurses into that child. Recursion stops when a code has no child
    ''' rows. Example: a Top row "FIN" with a row "FIN01" whose Parent is "FIN" makes FIN01 the
    ''' first child of FIN.
    ''' </summary>
    Private Sub AddNode(ByVal sCode As String, ByVal inTreeNode As System.Windows.Forms.TreeNode)
        Dim DsMenu As New DataSet
        Dim YaNode As System.Windows.Forms.TreeNode
        Dim i As Integer

        Dim gsSQLString As String = "SELECT * FROM M_MENU " & _
                                    " WHeRE Parent='" & Replace(sCode, "'", "''") & "' AND Parent<>'Top' ORDER BY SortSeq"

        DsMenu = clsConnection.gf_ExecuteDataset(gsSQLString)

        With DsMenu.Tables(0)
            For i = 0 To .Rows.Count - 1
                inTreeNode.Nodes.Add(.Rows(i).Item("Code"), .Rows(i).Item("Description"))
                ' Index i points to the node just added, because inTreeNode is always a freshly
                ' created node that had no children before this loop.
                inTreeNode.Nodes(i).Tag = .Rows(i).Item("Form")
                YaNode = inTreeNode.Nodes(i)
                'Recursive Call
                AddNode(.Rows(i).Item("Code"), YaNode)
            Next i
        End With

    End Sub

    Public Function LogoutRemove()

        Dim DsMenu As DataSet
        Dim ls_SQL As String
        Try
            ' Deletes the M_SystemNetwork rows matched by gActivationKey; any exception is caught
            ' and ignored, so logout carries on.
            ls_SQL = "DELETE FROM M_SystemNetwork Where LogInKey='" + Replace(gActivationKey, "'", "''") + "' "
            DsMenu = clsConnection.gf_ExecuteDataset(ls_SQL)
        Catch ex As Exception
        End Try
    End Function

    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    Public Overrides Function gf_RetrieveRecord() As System.Data.DataSet

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function

End Class
