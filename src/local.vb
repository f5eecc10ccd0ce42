Option Explicit On

Imports xcore
Imports xcore.core

Module local

    ' =================================================================
    '   If local_startMainApp() returns True, the code in 
    '   Sub Main will launch into the Main Application, 
    '   instead of dismissing the splash.
    ' =================================================================         
    Public Function local_startMainApp() As Boolean


        Return False        ' Return True to Start app

    End Function

    ' =================================================================
    '   If your app uses the Registration functions, set the code
    '   here to be executed if the user registration is successful. 
    ' =================================================================         
    Public Sub programRegister()
        ' ProductName comes from the assembly attributes, so the text follows the built product.
        MsgBox("Thank you for registering your copy of " & Application.ProductName & "!", MsgBoxStyle.Information, "Key Accepted")

        ' MsgBox blocks until it is dismissed, so the main window appears only after the user
        ' closes the thank-you message.
        AppContext.SwitchTo(New frmMain, True)

    End Sub

    ' =================================================================
    '   If your app uses the expiring registration key function
    '   set the code here to be executed if the user's key has expired. 
    ' =================================================================  
    Public Sub programRegister_EXPIRED()
        ' This handler only informs the user and switches no forms, so whatever window is showing
        ' stays open.
        MsgBox("Your key has expired and must be upgraded for to restore full access.")

    End Sub

    ' =================================================================
    '   Custom Code - Add your own custom functions!
    ' =================================================================
    Public Class ExtendedAppAPI
        Inherits AppAPI

        Public Sub newCommand()

        End Sub

    End Class

    ''' <summary>
    ''' Called for an unlock code from a previous version; the message is the same for every key.
    ''' </summary>
    Public Sub oldKey(ByVal key As String)
        MsgBox("Your unlock code is for a previous version.")
    End Sub


End Module
