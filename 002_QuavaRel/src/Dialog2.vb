''' <summary>
''' Shows orders from the Master and Details tables as a checkable two-level tree and returns the
''' user's chosen order lines to OrdersFrm. On load, GridInit reads both tables through the shared
''' conn and adds one root per Master row that has Details rows, keyed by Code. Each child is named
''' "LineNo;Code" and shows a row of padded columns. Clicking a checked node clears every check
''' outside that node's root, so a selection stays within one order. Checking a root also checks all
''' of its lines. OK turns the checked lines into a "Code#line,line" string in
''' OrdersFrm.strAddOrders, and an empty selection is reported as Cancel.
''' </summary>
Public Class Dialog2

    Dim rsM As ADODB.Recordset = New ADODB.Recordset
    Dim rsDt As ADODB.Recordset = New ADODB.Recordset
    Dim i As Integer
    Dim j As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim nodestoAdd As String

        nodestoAdd = GetSelectedNodes()

        If (nodestoAdd = "") Then
            Me.DialogResult = DialogResult.Cancel
        Else
            Me.DialogResult = DialogResult.OK
            OrdersFrm.strAddOrders = (nodestoAdd.Trim())
        End If

        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridInit()
    End Sub

    Private Sub GridInit()
        Dim bFlagM As Boolean

        With rsM
            If .State = ADODB.ObjectStateEnum.adStateOpen Then
                .Close()
            End If
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .Open("Select * from Master", conn, _
                  ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
        End With

        If rsM.RecordCount > 0 Then
            bFlagM = True
            rsM.MoveFirst()
        Else
            bFlagM = False
        End If

        With rsDt
            If .State = ADODB.ObjectStateEnum.adStateOpen Then
                .Close()
            End If
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .Open("Select * from Details", conn, _
                  ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
        End With

        If (bFlagM = True) Then
            TreeView1.Nodes.Clear()

            For i = 0 To CInt(rsM.RecordCount - 1)

                rsDt.Filter = 0
                rsDt.Filter = "Code=" & Val(rsM.Fields("Code").Value.ToString & "")

                If rsDt.RecordCount > 0 Then
                    Label1.Visible = False
                    TreeView1.Nodes.Add((rsM.Fields("Code").Value.ToString), rsM.Fields("OrderText").Value.ToString)

                    For j = 0 To CInt(rsDt.RecordCount - 1)

                        Dim myTreeNode As New TreeNode

                        myTreeNode.Name = (rsDt.Fields("LineNo").Value.ToString & ";" & rsM.Fields("Code").Value.ToString)
                        Dim lineText = rsDt.Fields("Fld1").Value.ToString.PadLeft(10) & " - " & _
                        rsDt.Fields("Fld3").Value.ToString.PadLeft(5) & " - " & _
                        rsDt.Fields("Fld5").Value.ToString.PadLeft(20) & " - " & _
                        rsDt.Fields("Fld6").Value.ToString.PadLeft(20) & " - " & _
                        rsDt.Fields("Fld7").Value.ToString.PadLeft(5) & " - " & _
                        rsDt.Fields("Fld8").Value.ToString.PadLeft(5) & " - " & _
                        rsDt.Fields("Fld9").Value.ToString.PadLeft(5) & " - " & _
                        rsDt.Fields("Fld10").Value.ToString.PadLeft(5) & " - " & _
                        rsDt.Fields("Fld11").Value.ToString.PadLeft(5) & " - " & _
                        rsDt.Fields("Fld12").Value.ToString.PadLeft(5) & " - " & _
                        rsDt.Fields("Fld13").Value.ToString.PadLeft(5) & " - " & _
                        rsDt.Fields("Fld14").Value.ToString.PadLeft(10) & " - " & _
                        rsDt.Fields("Fld15").Value.ToString.PadLeft(5)

                        myTreeNode.Text = lineText

                        TreeView1.Nodes((rsM.Fields("Code").Value.ToString)).Nodes.Add(myTreeNode)
                        rsDt.MoveNext()

                    Next j

                Else
                    Label1.Visible = (TreeView1.Nodes.Count = 0)
                End If
                rsM.MoveNext()

            Next i
        Else

        End If
        rsM.Close()
        rsDt.Close()

    End Sub

    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Dim chknode As TreeNode

        If e.Node.Checked = True Then
            If (e.Node.Parent() Is Nothing) Then
                UnselectAll(e.Node.Name)
            Else
                UnselectAll(e.Node.Parent().Name)
            End If
        End If

        For Each chknode In e.Node.Nodes
            chknode.Checked = e.Node.Checked
        Next
    End Sub

    Private Function UnselectAll(ByVal nodeName As String) As Boolean
        Dim node As TreeNode
        Dim child As TreeNode

        For Each node In TreeView1.Nodes

            If node.Parent() Is Nothing Then
                For Each child In node.Nodes
                    If Not (child.Name = nodeName Or node.Name = nodeName) Then
                        child.Checked = 0
                    End If
                Next
            End If

            If node.Name <> nodeName Then
                node.Checked = 0
            End If

        Next
    End Function

    Private Function GetSelectedNodes() As String
        Dim node As TreeNode
        Dim child As TreeNode
        Dim nodesPath As String = ""
        For Each node In TreeView1.Nodes

            For Each child In node.Nodes

                If child.Checked Then
                    If (nodesPath = "") Then
                        nodesPath = (child.Parent.Name & "#" & Val(Mid(child.Name, 1, InStr(child.Name, ";") - 1)))
                    Else
                        nodesPath = (nodesPath & "," & Val(Mid(child.Name, 1, InStr(child.Name, ";") - 1)))
                    End If
                End If
            Next
        Next
        Return nodesPath
    End Function

End Class
