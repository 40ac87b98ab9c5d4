Imports System.Data.SqlClient

Namespace Forms_Library
''' <summary>
''' The user's own notes: one text per user id, kept in UserNote of the base database and written
''' back by the save button.
''' </summary>
Public Class NoteBook
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtNote As New TextBox
    Friend WithEvents btnSave As New Button

    ''' <summary>
    ''' Used as given. It must already be open, as Login.DBConnection leaves it, because the
    ''' constructor queries it at once.
    ''' </summary>
    Private DB As SqlConnection
    Private UserID As String

    Public Sub New(ByVal DB As SqlConnection, ByVal UserID As String)
        Me.DB = DB
        ' A null id is sent as an empty string.
        Me.UserID = If(UserID, "")

        Me.Text = "دفترچه يادداشت"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.ClientSize = New Size(500, 400)

        txtNote.Name = "txtNote"
        txtNote.Multiline = True
        txtNote.ScrollBars = ScrollBars.Vertical
        txtNote.Dock = DockStyle.Fill
        btnSave.Name = "btnSave"
        btnSave.Text = "ذخیره"
        btnSave.Dock = DockStyle.Bottom
        Me.Controls.AddRange(New Control() {txtNote, btnSave})

        Dim cmd As New SqlCommand("SELECT Note FROM UserNote WHERE UserID = @UserID", DB)
        cmd.Parameters.AddWithValue("@UserID", Me.UserID)
        Dim Note As Object = cmd.ExecuteScalar
        ' No row leaves the box empty. A NULL Note reads as an empty string through
        ' DBNull.ToString.
        If Note IsNot Nothing Then txtNote.Text = Note.ToString
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim cmd As New SqlCommand("UPDATE UserNote SET Note = @Note WHERE UserID = @UserID", DB)
        cmd.Parameters.AddWithValue("@Note", txtNote.Text)
        cmd.Parameters.AddWithValue("@UserID", UserID)
        ' Update first and insert only when no row changed. After its first save, a user has a row
        ' that later saves overwrite.
        If cmd.ExecuteNonQuery() = 0 Then
            cmd.CommandText = "INSERT INTO UserNote (UserID, Note) VALUES (@UserID, @Note)"
            cmd.ExecuteNonQuery()
        End If
    End Sub
End Class
End Namespace
