' Declares one Boolean function taking a form by reference.
Imports System.Windows.Forms

Public Class modLinguagem
    Public Function fnAlteraWizard(ByRef formulario As Form) As Boolean

    End Function
End Class
