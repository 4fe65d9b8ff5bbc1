Imports Microsoft.Win32

Partial Public Class Info
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Valore is compared as exact text, so "01" or " 1" does not match "1". The starting value of
    ''' Stato is always overwritten by one of the cases.
    ''' </summary>
    Public Function ProcessorStatus(ByVal Valore As String) As String
        'Definiamo una variabile d'appoggio destinata a contenere una stringa 
        'inizialmente settiamo la stringa su un valore "vuoto", almeno nei confronti delle attese.
        Dim Stato As String = "0"
        'Verifico il valore estrapolato dal chiamante e in base al valore di condizione, 
        'definisco la stringa. 
        'In pratica, ad ogni numero di status CPU restituito, viene associato un valore di testo. 
        Select Case Valore
            Case "0" : Stato = "Unknown"
            Case "1" : Stato = "CPU Enabled"
            Case "2" : Stato = "CPU Disabled by User via BIOS Setup"
            Case "3" : Stato = "CPU Disabled by BIOS (POST Error)"
            Case "4" : Stato = "CPU Is Idle"
            Case "5" : Stato = ""
            Case "6" : Stato = ""
            Case "7" : Stato = "Other"
            ' Any other text, including Nothing or an empty string, reads as Unknown, the same as
            ' code 0.
            Case Else : Stato = "Unknown"
        End Select
        'restituisco il valore definito in modo condizionale
        Return Stato
        'Fine del blocco di funzione.
    End Function

End Class
