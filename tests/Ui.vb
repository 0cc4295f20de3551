Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives a Form1 through its own controls. A Windows Forms timer answers each dialog that opens
''' with the next of the given steps, and closes each message box, keeping its text.
''' </summary>
Friend Class Ui
    Implements IDisposable

    Public ReadOnly Form As New JiePingLuanJian.Form1
    Private ReadOnly messages As New List(Of String)
    Private ReadOnly steps As New Queue(Of Action(Of Form))
    Private WithEvents answerer As New Timer With {.Interval = 50}

    Sub New()
        Form.Show()
        answerer.Start()
    End Sub

    Function Find(Of T As Control)(name As String) As T
        Return CType(Form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>The full paths held by the form's private list lstSS.</summary>
    Function Sources() As String()
        Dim list = CType(GetType(JiePingLuanJian.Form1).GetField("lstSS", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form), ListBox)
        Return list.Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>Clicks the named button, answering the dialogs it opens with the steps, and
    ''' returns the text of the last message box shown.</summary>
    Function Click(button As String, ParamArray dialogSteps() As Action(Of Form)) As String
        For Each s In dialogSteps
            steps.Enqueue(s)
        Next
        Dim seen = messages.Count
        Find(Of Button)(button).PerformClick()
        Return If(messages.Count > seen, messages.Last(), Nothing)
    End Function

    ''' <summary>Pumps the form's messages until a message box has been answered.</summary>
    Function WaitForMessage() As String
        Dim seen = messages.Count
        Dim deadline = Date.Now.AddSeconds(60)
        Do While messages.Count = seen AndAlso Date.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Return If(messages.Count > seen, messages.Last(), Nothing)
    End Function

    Private Sub Answer() Handles answerer.Tick
        For Each open As Form In Application.OpenForms
            If open Is Form Then Continue For
            If open.GetType().Name = "MessageBoxForm" Then
                messages.Add(CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                open.Close()
            ElseIf steps.Count > 0 Then
                steps.Dequeue()(open)
            End If
            Exit For
        Next
    End Sub

    ''' <summary>Picks a folder in a folder dialog, through its tree, and clicks OK.</summary>
    Shared Function ChooseFolder(path As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim tree = dialog.Controls.OfType(Of TreeView)().First()
                   Dim node = FindNode(tree.Nodes, "/", 2)
                   For Each part In path.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                       node.Expand()
                       node = node.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = part)
                   Next
                   tree.SelectedNode = node
                   Press(dialog, "OK")
               End Sub
    End Function

    ''' <summary>Goes to the folder in a file dialog, as a user types it into the name box, then
    ''' types the files' names there, quoted, and clicks Open.</summary>
    Shared Function ChooseFiles(folder As String, ParamArray names() As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim nameBox = dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                   nameBox.Text = folder
                   Press(dialog, "Open")
                   nameBox.Text = """" & String.Join(""" """, names) & """"
                   Press(dialog, "Open")
               End Sub
    End Function

    Public Shared ReadOnly Cancel As Action(Of Form) = Sub(dialog) Press(dialog, "Cancel")

    ''' <summary>Makes a new temporary folder holding the named (empty) files.</summary>
    Shared Function NewFolder(ParamArray files() As String) As String
        Dim root = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        For Each name In files
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(root, name)))
            File.WriteAllText(Path.Combine(root, name), "")
        Next
        Return root
    End Function

    Private Shared Sub Press(dialog As Form, text As String)
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Sub

    Private Shared Function FindNode(nodes As TreeNodeCollection, tag As String, depth As Integer) As TreeNode
        For Each node As TreeNode In nodes
            If CStr(node.Tag) = tag Then Return node
            If depth > 0 Then
                node.Expand()
                Dim found = FindNode(node.Nodes, tag, depth - 1)
                If found IsNot Nothing Then Return found
            End If
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        answerer.Dispose()
        Form.Dispose()
    End Sub
End Class
