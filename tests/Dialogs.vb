Imports System.Reflection

''' <summary>
''' Answers the dialogs that the program opens while a test waits in them, as a user would: a file
''' dialog gets the file name typed and Open or Save pressed, and any dialog gets the named button
''' pressed. The text of each message box is kept in Messages.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Private ReadOnly answers As Queue(Of String)
    Private ReadOnly timer As New Timer With {.Interval = 50}
    Public ReadOnly Messages As New List(Of String)
    Private unexpected As String

    Public Sub New(ParamArray answers As String())
        Me.answers = New Queue(Of String)(answers)
        AddHandler timer.Tick, AddressOf Answer
        timer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not dialog.Modal Then Continue For
            Dim controls = Descendants(dialog).ToList()
            Dim nameBox = controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
            Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dialog)
            If text IsNot Nothing Then Messages.Add(text)
            If answers.Count = 0 Then
                ' A dialog that no answer is left for is closed, so that the test fails, not hangs.
                unexpected = If(text, dialog.Text)
                dialog.Close()
                Return
            End If
            Dim answer = answers.Dequeue()
            Dim button = controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = answer)
            If button Is Nothing Then
                nameBox.Text = answer
                button = controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save")
            End If
            button.PerformClick()
            Return
        Next
    End Sub

    ''' Every answer must have been used, and no other dialog opened.
    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
        Assert.Empty(answers)
        Assert.Null(unexpected)
    End Sub

    Private Shared Iterator Function Descendants(parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandchild In Descendants(child)
                Yield grandchild
            Next
        Next
    End Function
End Class
