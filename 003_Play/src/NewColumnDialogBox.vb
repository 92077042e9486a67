''' <summary>
''' Asks the parameter matrix for a column's name and description: mode 1 adds a column, mode 2
''' renames one. OK refuses an empty name and a name that another column already has.
''' </summary>
Public Class NewColumnDialogBox

    Private mOwner As MatrixForm
    Private mMode As Integer
    Private mOriginalName As String

    Public Sub New(ByVal owner As MatrixForm, ByVal mode As Integer, ByVal columnName As String, ByVal description As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        mOwner = owner
        mMode = mode
        mOriginalName = columnName
        txtColumnName.Text = columnName
        txtDescription.Text = description
        If mode = 2 Then
            Text = "Rename variable"
        Else
            Text = "New variable"
        End If
    End Sub

    Public ReadOnly Property ColumnName() As String
        Get
            Return txtColumnName.Text
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return txtDescription.Text
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If ColumnName.Trim.Length = 0 Then
            lblMessage.Text = "Please enter a name."
        ElseIf Not (mMode = 2 AndAlso ColumnName.Equals(mOriginalName)) AndAlso Not mOwner.checkColumnNameAvailable(ColumnName) Then
            lblMessage.Text = "The name '" & ColumnName & "' is already in use."
        Else
            DialogResult = DialogResult.OK
        End If
    End Sub

End Class
