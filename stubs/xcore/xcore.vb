' Stand-in for xcore, a library of the program's maker that can't be had: only what DontSpy calls.
' Its licence check stands in for the maker's licence server and refuses every key: no key,
' setting, date or file makes it accept one.
Imports System.Windows.Forms

Namespace xcore

    ''' <summary>The answers that the licence check gives for a key.</summary>
    Public Enum KeyStatus
        Accepted
        Expired
        PreviousVersion
        Refused
    End Enum

    ''' <summary>The library's calls, which a program extends with its own.</summary>
    Public Class AppAPI

        ''' <summary>Asks the licence server about a key; this stand-in has none and refuses every key.</summary>
        Public Function CheckKey(ByVal key As String) As KeyStatus
            Return KeyStatus.Refused
        End Function

    End Class

End Namespace

Namespace xcore.core

    ''' <summary>The application context that the program's message loop runs on, while its main form is open.</summary>
    Public Class AppContext
        Inherits ApplicationContext

        Public Shared ReadOnly Current As New AppContext

        ''' <summary>Shows form and makes it the main form; closes the form before it when closeCurrent is True.</summary>
        Public Shared Sub SwitchTo(ByVal form As Form, ByVal closeCurrent As Boolean)
            Dim previous As Form = Current.MainForm
            Current.MainForm = form
            form.Show()
            If closeCurrent AndAlso previous IsNot Nothing Then previous.Close()
        End Sub

    End Class

End Namespace
