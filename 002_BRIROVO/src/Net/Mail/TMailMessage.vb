' Extends the framework MailMessage with extra settings held as plain fields: a send time and a
' priority as strings, a receipt flag with its receiver address, and a Collection of attachment
' paths. Nothing in the class copies these settings onto the base message. The shared
' CheckEmailAddress checks an address string through a series of textual rejections. It refuses
' quotes, doubled dots, a fixed set of punctuation and spaces, and a missing local part before the
' first "@". It also refuses a second "@", a domain with no dot, and a domain that starts with a
' dot or ends in its only dot.
Imports System
Imports System.Net.Mail

Namespace Net.Mail

    '''<project>
    '''provides the list of functions for mail process
    '''</project>

    Public Class TMailMessage

        Inherits System.Net.Mail.MailMessage

        Private _sendTime As String = String.Empty
        ''' <summary>
        ''' Priority and Attachments reuse the names of MailMessage members but have other types, so
        ''' on a TMailMessage they hide the base members of the same name.
        ''' </summary>
        Private _priority As String = String.Empty
        Private _receipt As Boolean
        Private _receiptReceiver As System.Net.Mail.MailAddress
        ''' <summary>
        ''' Starts as an empty Collection, so callers can add paths without creating one; the setter
        ''' can replace it, even with Nothing.
        ''' </summary>
        Private _collAttachments As New Collection

        '''<project>
        '''optional property - sending time
        '''</project>
        Public Property SendTime() As String
            Get
                Return _sendTime
            End Get
            Set(ByVal value As String)
                _sendTime = value
            End Set
        End Property

        '''<project>
        '''optional property - message priority
        '''</project>
        Public Property Priority() As String
            Get
                Return _priority
            End Get
            Set(ByVal value As String)
                _priority = value
            End Set
        End Property

        '''<project>
        '''optional property - attachment file path
        '''</project>
        Public Property Attachments() As Collection
            Get
                Return _collAttachments
            End Get
            Set(ByVal value As Collection)
                _collAttachments = value
            End Set
        End Property

        '''<project>
        '''optional property - delivery receipt enabled or not
        '''</project>
        Public Property Receipt() As Boolean
            Get
                Return _receipt
            End Get
            Set(ByVal value As Boolean)
                _receipt = value
            End Set
        End Property


        '''<project>
        '''delivery receipt receiver
        '''</project>
        Public Property ReceiptReceiver() As MailAddress
            Get
                Return _receiptReceiver
            End Get
            Set(ByVal value As MailAddress)
                _receiptReceiver = value
            End Set
        End Property

        '''<project>
        '''check if the email address is valid for a mail
        '''</project>
        Public Shared Function CheckEmailAddress(ByVal emailAddress As String) As Boolean
            ' With errors skipped, a Nothing argument fails Trim silently and then fails the "@"
            ' test, so the result is False.
            On Error Resume Next
            Dim suffix As String
            Dim i As Integer

            emailAddress = emailAddress.Trim

            CheckEmailAddress = True
            If InStr(1, emailAddress, """") > 0 Then
                CheckEmailAddress = False
                Exit Function
            End If

            If InStr(1, emailAddress, "..") > 0 Then
                CheckEmailAddress = False
                Exit Function
            End If

            ' Both branches reject any character of the forbidden set, space included; the length
            ' test only chooses which string is walked character by character.
            If Len(emailAddress) > Len("!#$%^&*()=+{}[]|\;:'/?>,< ") Then
                For i = 1 To Len("!#$%^&*()=+{}[]|\;:'/?>,< ")
                    If InStr(emailAddress, Mid("!#$%^&*()=+{}[]|\;:'/?>,< ", i, 1)) > 0 Then
                        CheckEmailAddress = False
                        Exit Function
                    End If
                Next
            Else
                For i = 1 To Len(emailAddress)
                    If InStr("!#$%^&*()=+{}[]|\;:'/?>,< ", Mid(emailAddress, i, 1)) > 0 Then
                        CheckEmailAddress = False
                        Exit Function
                    End If
                Next
            End If

            ' A position above 1 means at least one character comes before the first "@".
            If InStr(1, emailAddress, "@") > 1 Then
                CheckEmailAddress = Len(Left(emailAddress, InStr(1, emailAddress, "@") - 1)) > 0
            Else
                CheckEmailAddress = False
            End If

            If Not CheckEmailAddress Then Exit Function

            ' Keeps only the domain after the first "@"; any further "@" left in it fails the next
            ' check.
            emailAddress = Right(emailAddress, Len(emailAddress) - InStr(1, emailAddress, "@"))

            If InStr(1, emailAddress, ".") < 1 Then
                CheckEmailAddress = False
            Else
                CheckEmailAddress = InStr(1, emailAddress, "@") <= 0
                If Not CheckEmailAddress Then Exit Function

                ' suffix is everything after the domain's first dot: for "p.q.rs" the dot is at 2,
                ' so suffix is "q.rs".
                suffix = Right(emailAddress, Len(emailAddress) - InStr(1, emailAddress, "."))


                ' Rejects a domain whose only dot is its last character, such as "p.".
                CheckEmailAddress = Len(suffix) > 0 And (InStr(1, emailAddress, ".") < Len(emailAddress))
                If Not CheckEmailAddress Then Exit Function

                ' Strips suffix and its dot, leaving the label before the first dot: "p.q.rs"
                ' keeps 6 - 4 - 1 = 1 character, "p".
                emailAddress = Left(emailAddress, Len(emailAddress) - Len(suffix) - 1)

                Do While InStr(1, emailAddress, ".") > 1
                    If Len(emailAddress) >= InStr(1, emailAddress, ".") Then
                        emailAddress = Left(emailAddress, Len(emailAddress) - (InStr(1, emailAddress, ".") - 1))
                    Else
                        CheckEmailAddress = False
                        Exit Function
                    End If
                Loop

                ' An empty remainder means the domain began with a dot, as ".q" does, so it is
                ' rejected.
                If (emailAddress = "." Or Len(emailAddress) = 0) Then
                    CheckEmailAddress = False
                End If
            End If

        End Function

    End Class


End Namespace
