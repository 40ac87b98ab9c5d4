' Stand-in for the registration client library (RegistryClient.RegistryClient, the registration dialog of a licence check): it always refuses; the status is never registered and no key is accepted.
Imports System.Drawing
Imports System.Windows.Forms

Namespace RegistryClient

    Public Class RegistryClient
        Inherits Form

        Public Enum RegStatus
            Unregister
            Locked
        End Enum

        Public rdbTemporary As New RadioButton
        Public rdbAlways As New RadioButton
        Public rdbClear As New RadioButton

        Public Property P() As Boolean

        Public Sub New(ByVal ProgramID As String)
            Text = "ثبت نام " & ProgramID
            RightToLeft = Windows.Forms.RightToLeft.Yes
            ClientSize = New Size(300, 90)
            rdbTemporary.Text = "موقت"
            rdbTemporary.Location = New Point(10, 10)
            rdbAlways.Text = "دائم"
            rdbAlways.Location = New Point(10, 35)
            rdbClear.Text = "حذف"
            rdbClear.Location = New Point(10, 60)
            Controls.AddRange(New Control() {rdbTemporary, rdbAlways, rdbClear})
        End Sub

        ''' <summary>The registration status: never registered.</summary>
        Public Function FunR3() As RegStatus
            Return RegStatus.Unregister
        End Function

    End Class

End Namespace
