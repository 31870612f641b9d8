Imports System.Windows.Forms

Namespace GPSTracker
''' <summary>
''' Edits one user's account fields and their per-module function rights, and writes both back to
''' the User and UserFunction tables. ReadData loads the user row, stores the escaped user ID in ID
''' and shows the form modally; Load then builds a tree of modules whose node tags hold the granted
''' function IDs as pipe-terminated text such as "View|Edit|". Selecting a node lists that module's
''' functions with check boxes, and leaving a node copies the checks back into its tag. Saving
''' writes the user row, then deletes all of the user's rights and reinserts one row per tag entry.
''' An empty ID means a new user is being created.
''' </summary>
Public Class frmUserDetail
    Private ID As String
    Private TreeDataSet As New DataSet

    Private Sub frmUserDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language()
        ' The user ID box is editable only for a new user; an existing user's key cannot be
        ' changed here.
        txtUserID.Enabled = IIf(ID <> "", False, True)

        TreeView1.Nodes.Clear()
        ListView1.Items.Clear()

        ' Every row gets the literal ParentID 'Root', and the left join keeps every module, giving
        ' an empty FunctionID where the user lacks the View function for it.
        TreeDataSet = GetDataSet("SELECT 'Root' AS ParentID,A.ModuleID,A.ResourceID,iif(isnull(B.FunctionID),'',B.FunctionID) as FunctionID " _
            & "FROM [Module] A LEFT JOIN (SELECT * FROM [UserFunction] WHERE UserID='" & ID & "' AND FunctionID='View') B ON A.ModuleID=B.ModuleID " _
            & "ORDER BY A.OrderID")
        ' Because every row's ParentID is 'Root', this call adds every module as a top-level node.
        ReadFunction("Root", Nothing)

        For c As Integer = 0 To TreeView1.Nodes.Count - 1
            TreeView1.Nodes(c).Expand()
        Next
        ' Setting the selection raises AfterSelect, which fills the function list for the first
        ' module.
        If TreeView1.Nodes.Count > 0 Then TreeView1.SelectedNode = TreeView1.Nodes(0)
    End Sub

    ''' <summary>
    ''' An empty user ID returns without showing anything. Passing Nothing for uForm makes the form
    ''' read-only and hides Save. The call blocks until the dialog closes, then refreshes the
    ''' caller.
    ''' </summary>
    Public Sub ReadData(ByVal uForm As Form, ByVal uUserID As String)
        If uUserID = "" Then
            Exit Sub
        End If

        If IsNothing(uForm) Then
            txtUserID.Enabled = False
            txtName.Enabled = False
            txtRemark.Enabled = False
            btSave.Visible = False
        End If

        ' ID is kept already escaped because later queries concatenate it directly.
        ID = SQLChar(uUserID)

        Dim DS As New DataSet
        DS = GetDataSet("Select * From [User] Where UserID='" & ID & "'")
        If DS.Tables(0).Rows.Count > 0 Then
            txtUserID.Text = DS.Tables(0).Rows(0)("UserID")
            txtName.Text = DS.Tables(0).Rows(0)("Name")
            txtPassword.Text = DS.Tables(0).Rows(0)("Password")
            ' Concatenating with "" shows a null Remark as empty text.
            txtRemark.Text = "" & DS.Tables(0).Rows(0)("Remark")
        Else
            txtUserID.Text = ""
            txtName.Text = ""
            txtPassword.Text = ""
            txtRemark.Text = ""
        End If

        DS = Nothing

        Me.ShowDialog()
        If Not IsNothing(uForm) Then uForm.Refresh()
    End Sub

    ''' <summary>
    ''' Blank user ID or name aborts with a message. Otherwise a non-empty ID updates the existing
    ''' row and an empty ID inserts a new one.
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        If txtUserID.Text = "" Then
            MsgBox(GetLanguageString("Msg_EnterUserID"), MsgBoxStyle.Exclamation)
            If txtUserID.Enabled Then txtUserID.Focus()
            Exit Sub
        End If

        If txtName.Text = "" Then
            MsgBox(GetLanguageString("Msg_EnterUserName"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim SQLText As String
        If ID <> "" Then
            SQLText = "Update [User] Set [Password]='" & SQLChar(txtPassword.Text) & "',[Name]='" & SQLChar(txtName.Text) & "',[Remark]='" & SQLChar(txtRemark.Text) & "' Where [UserID]='" & ID & "'"
        Else
            SQLText = "Insert into [User] ([UserID],[Name],[Password],[Remark]) Values ('" & SQLChar(txtUserID.Text) & "','" & SQLChar(txtName.Text) & "','" & SQLChar(txtPassword.Text) & "','" & SQLChar(txtRemark.Text) & "')"
        End If

        ' Rights are written only after the user row was saved successfully.
        If ExecuteSQL(SQLText) Then
            If RTrim(txtUserID.Text) = "" Then Exit Sub
            If TreeView1.SelectedNode Is Nothing Then Exit Sub

            ' ID takes the saved user ID so that the delete and SaveRight act on a newly inserted
            ' user too.
            ID = SQLChar(txtUserID.Text)

            Dim Rights As String = ""
            ' BeforeSelect only runs when the selection changes, so the checks on the current node
            ' are copied into its tag here.
            For i As Integer = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked Then
                    Rights = Rights & ListView1.Items(i).Name & "|"
                End If
            Next
            TreeView1.SelectedNode.Tag = Rights

            ' Rights are replaced wholesale. For example, a tag "View|Edit|" on one node and "" on
            ' every other leads to exactly two inserts.
            ExecuteSQL("DELETE * FROM [UserFunction] WHERE UserID='" & ID & "'")
            SaveRight(TreeView1.Nodes)

            MsgBox(GetLanguageString("Msg_SaveOK") & "-[" & ID & "]", MsgBoxStyle.Information, GetLanguageString("AppName"))
            Me.Close()
        Else
            MsgBox(GetLanguageString("Msg_SaveFail"), MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub Language()
        Me.Text = GetLanguageString("UserRightSettings")
        labTitle.Text = GetLanguageString("CurrentLocation") & Me.Text
        btSave.Text = GetLanguageString("btSave")
        btQuit.Text = GetLanguageString("btQuit")

        TabPage1.Text = GetLanguageString("ItemDetails")
        TabPage2.Text = GetLanguageString("UserRightSettings")

        labUserID.Text = GetLanguageString("labUserID")
        labName.Text = GetLanguageString("labUserName")
        labPassword.Text = GetLanguageString("labPassword")
        labRemark.Text = GetLanguageString("labRemark")
        labModule.Text = GetLanguageString("labModule")
        labFunction.Text = GetLanguageString("labFunction")
        chkSelectAll.Text = GetLanguageString("btSelectAll")
    End Sub

    Public Sub ReadFunction(ByVal ParentID As String, ByVal pNode As TreeNode)
        Dim TreeDV As New DataView
        TreeDV.Table = TreeDataSet.Tables(0)
        TreeDV.RowFilter = "ParentID='" & ParentID.ToString & "'"

        For Each Row As DataRowView In TreeDV
            With TreeView1
                Dim NodeText As String = RTrim(Row("ModuleID").ToString)
                Dim ResourceID As String = GetLanguageString(Row("ResourceID").ToString)
                ' A module node is checked when the join found the user's View row for it.
                Dim Right As Boolean = CBool(IIf(Row("FunctionID") = "", False, True))
                Dim FuncText As String = ""

                Dim TN As New TreeNode
                TN.Name = NodeText
                TN.Text = ResourceID
                TN.Checked = Right

                Dim DS As New DataSet
                ' Collects every function the user holds on this module into the tag, e.g. rows
                ' View and Edit give "View|Edit|".
                DS = GetDataSet("SELECT FunctionID FROM [UserFunction] WHERE [UserID]='" & ID & "' AND ModuleID='" & SQLChar(TN.Name) & "'")
                If DS.Tables(0).Rows.Count > 0 Then
                    For x As Integer = 0 To DS.Tables(0).Rows.Count - 1
                        FuncText = FuncText & DS.Tables(0).Rows(x)("FunctionID") & "|"
                    Next
                End If
                DS = Nothing

                TN.Tag = FuncText
                If pNode Is Nothing Then
                    TreeView1.Nodes.Add(TN)
                    TN.Expand()
                Else
                    pNode.Nodes.Add(TN)
                    pNode.Expand()
                End If

                ' Recursion adds children only for rows whose ParentID equals this module's ID.
                ReadFunction(NodeText, TN)
            End With
        Next
    End Sub

    Private Sub BtQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btQuit.Click
        Me.Close()
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Nodes without a name are skipped and the list is left as it was.
        If e.Node.Name = "" Then Exit Sub
        ListView1.Items.Clear()

        Dim DS As New DataSet
        ' The left join lists every function of the module, whether or not the user holds it.
        DS = GetDataSet("SELECT B.UserID,A.ModuleID,A.FunctionID,A.ResourceID FROM (SELECT * FROM [Function] WHERE ModuleID='" & SQLChar(e.Node.Name) & "') A LEFT JOIN (SELECT * FROM [UserFunction] WHERE UserID='" & ID & "') B ON A.ModuleID=B.ModuleID AND A.FunctionID=B.FunctionID")
        If DS.Tables(0).Rows.Count > 0 Then
            Dim x As Integer = 0
            For x = 0 To DS.Tables(0).Rows.Count - 1
                ListView1.Items.Insert(x, DS.Tables(0).Rows(x)("FunctionID"), GetLanguageString(DS.Tables(0).Rows(x)("ResourceID")), 0)
                ' An item is checked when "FunctionID|" occurs anywhere in the node's tag,
                ' compared case-insensitively.
                ListView1.Items(x).Checked = IIf(InStr(e.Node.Tag.ToString, ListView1.Items(x).Name & "|", CompareMethod.Text) > 0, True, False)
            Next
        End If
        DS = Nothing
    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        For x As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items(x).Checked = chkSelectAll.Checked
        Next

        ' Besides the visible list, the tag of every node in the tree is rewritten, so unchecking
        ' clears rights for all modules, not just the selected one.
        GetNode(TreeView1.Nodes)
    End Sub

    Private Sub GetNode(ByVal tc As TreeNodeCollection)
        For Each tn As TreeNode In tc
            Dim TempText As String = ""

            ' When checked, the tag receives every function of the module; when unchecked, it
            ' stays empty.
            If chkSelectAll.Checked Then
                Dim DS As New DataSet
                DS = GetDataSet("SELECT FunctionID FROM [Function] WHERE ModuleID='" & SQLChar(tn.Name) & "'")
                If DS.Tables(0).Rows.Count > 0 Then
                    For x As Integer = 0 To DS.Tables(0).Rows.Count - 1
                        TempText = TempText & DS.Tables(0).Rows(x)("FunctionID").ToString & "|"
                    Next
                End If
                DS = Nothing
            End If

            tn.Tag = TempText
            GetNode(tn.Nodes)
        Next
    End Sub

    Private Sub SaveRight(ByVal tc As TreeNodeCollection)
        For Each tn As TreeNode In tc
            Dim curString As String = ""

            ' The trailing "|" yields an empty last element, which the test below skips.
            Dim SplitStr() As String = tn.Tag.ToString.Split("|"c)
            For x As Integer = 0 To UBound(SplitStr)
                If (RTrim(SplitStr(x)) <> "") And (RTrim(SplitStr(x)) <> "|") Then
                    ' When ID is empty, the user ID typed in the text box is used instead.
                    ExecuteSQL("Insert Into [UserFunction] (ModuleID,FunctionID,UserID) VALUES ('" & SQLChar(tn.Name) & "','" & SQLChar(RTrim(SplitStr(x))) & "','" & IIf(ID = "", SQLChar(txtUserID.Text), ID) & "')")
                End If
            Next
            ' Recurses so nested nodes' rights are saved as well.
            SaveRight(tn.Nodes)
        Next

    End Sub

    ''' <summary>
    ''' Runs before the new node is selected, so the outgoing node's tag captures the list checks
    ''' before AfterSelect rebuilds the list.
    ''' </summary>
    Private Sub TreeView1_BeforeSelect(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs) Handles TreeView1.BeforeSelect
        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        Dim Rights As String = ""
        For x As Integer = 0 To ListView1.Items.Count - 1
            If ListView1.Items(x).Checked Then
                Rights = Rights & ListView1.Items(x).Name & "|"
            End If
        Next
        TreeView1.SelectedNode.Tag = Rights
    End Sub
End Class
End Namespace
