' Builds and sends one email through an SMTP server on port 25, signing in with the sender address
' and the given password. Send failures and message-building failures become the returned text
' instead of exceptions. The message is disposed in every path.
Imports System.net.mail
Public Module modEmails


	''' <summary>
	''' Returns "" on success, otherwise the exception message from building or sending the message, so callers test the result
	''' instead of catching.
	''' </summary>
	Public Function fnEnviar(ByVal DE As String, ByVal para As String, ByVal assunto As String, ByVal texto As String, ByVal ccopia As String, ByVal anexo As String, ByVal senha As String, ByVal ServidorSMTP As String) As String

		Dim Msg As MailMessage = Nothing
		Try
			Msg = New MailMessage(New MailAddress(DE), New MailAddress(para))
			With Msg
				.Subject = assunto
				.Body = texto
				If Not ccopia.Equals(String.Empty) Then
					.CC.Add(New MailAddress(ccopia))
				End If
				' atacchamento
				If Not anexo.Equals(String.Empty) Then
					' Several attachment paths can be given, separated by ";". Empty entries such
					' as a trailing ";" are skipped, and each path is trimmed.
					Dim asArquivos() As String = anexo.Split(";")
					For Each str As String In asArquivos
						If str <> "" Then .Attachments.Add(New Attachment(str.Trim))
					Next
				End If

			End With

			Dim cdSmtpClient As New SmtpClient

			With cdSmtpClient
				.UseDefaultCredentials = False
				Dim sNetPassword As String = senha
				' The sender address doubles as the SMTP user name.
				.Credentials = New System.Net.NetworkCredential(DE, sNetPassword)
				.Host = ServidorSMTP
				.Port = 25
				Try
					.Send(Msg)
					fnEnviar = ""
				Catch ex As Exception
					fnEnviar = ex.Message
				End Try
			End With
		Catch ex As Exception
			fnEnviar = ex.Message
		Finally
			' Disposing the message also releases the attachment file handles.
			If Msg IsNot Nothing Then Msg.Dispose()
		End Try
	End Function

End Module
