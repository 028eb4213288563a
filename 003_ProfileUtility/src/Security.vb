' Encrypts or decrypts a whole file with Rijndael by copying the input in blocks through a
' CryptoStream that writes into a truncated output file. Both shared routines run the same
' read-and-write loop. The first keeps its file streams in fields of a Main1 instance and deletes
' a file only when asked. The second returns its streams through ByRef arguments and deletes the
' input after every successful encryption. Failures are shown to the user in message boxes and are
' not rethrown, so callers cannot tell success from failure.
Imports System.Security.Cryptography
Imports System.IO

Public Class Security

	Enum CryptoAction
		'Define the enumeration for CryptoAction.
		ActionEncrypt = 1
		ActionDecrypt = 2
	End Enum

	''' <summary>
	''' On success this deletes ControlMain.strFileToEncrypt or strFileToDecrypt, not strInputFile,
	''' so the caller must set those fields to the same path.
	''' </summary>
	Public Shared Sub EncryptOrDecryptFile(ByVal strInputFile As String, ByVal strOutputFile As String, ByVal bytKey() As Byte, ByVal bytIV() As Byte, ByVal Direction As CryptoAction, ByVal ControlMain As Main1, ByVal DeleteInputFile As Boolean)
		Dim lngBytesProcessed As Long = 0 'Running count of bytes processed
		Dim lngFileLength As Long 'The length of the input file
		Dim intBytesInCurrentBlock As Integer 'Current bytes being processed
		Dim csCryptoStream As CryptoStream = Nothing
		Dim cspRijndael As New System.Security.Cryptography.RijndaelManaged
		' The bound 4096 makes 4097 elements, but each Read asks for at most 4096 bytes.
		Dim bytBuffer(4096) As Byte
		Try


			ControlMain.fsInput = New System.IO.FileStream(strInputFile, System.IO.FileMode.Open, System.IO.FileAccess.Read)
			ControlMain.fsOutput = New System.IO.FileStream(strOutputFile, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
			' OpenOrCreate does not truncate, so this clears any older, longer file that would
			' otherwise leave stale bytes after the new output.
			ControlMain.fsOutput.SetLength(0)
			lngBytesProcessed = CType(0, Long)
			lngFileLength = ControlMain.fsInput.Length

			' If Direction is neither value, csCryptoStream stays Nothing, and its first use
			' throws into the general Catch.
			Select Case Direction
				Case CryptoAction.ActionEncrypt
					csCryptoStream = New CryptoStream(ControlMain.fsOutput, cspRijndael.CreateEncryptor(bytKey, bytIV), CryptoStreamMode.Write)
				Case CryptoAction.ActionDecrypt
					csCryptoStream = New CryptoStream(ControlMain.fsOutput, cspRijndael.CreateDecryptor(bytKey, bytIV), CryptoStreamMode.Write)
			End Select
			' The loop stops once the byte count reaches the length taken at the start. For
			' example, a 10000-byte file is written in blocks of 4096, 4096 and 1808.
			Do While lngBytesProcessed < lngFileLength
				intBytesInCurrentBlock = CType(ControlMain.fsInput.Read(bytBuffer, 0, 4096), Integer)
				csCryptoStream.Write(bytBuffer, 0, intBytesInCurrentBlock)
				lngBytesProcessed = lngBytesProcessed + CType(intBytesInCurrentBlock, Long)
			Loop
			' Closing the CryptoStream writes the final padded block. On decryption, a padding
			' error from a wrong key or IV is raised here and reported as an invalid password.
			csCryptoStream.Close()
			ControlMain.fsInput.Close()
			ControlMain.fsOutput.Close()
			If Direction = CryptoAction.ActionEncrypt And DeleteInputFile = True Then
				Dim MYFileInfo As FileInfo
				MYFileInfo = New FileInfo(ControlMain.strFileToEncrypt)
				Call MYFileInfo.Delete()
			End If
			If Direction = CryptoAction.ActionDecrypt And DeleteInputFile = True Then

				Dim MYFileInfo As FileInfo
				MYFileInfo = New FileInfo(ControlMain.strFileToDecrypt)
				Call MYFileInfo.Delete()
			End If
		Catch exp As Exception When Err.Number = 53
			MsgBox("Please check to make sure the path and filename are correct and if the file exists.", MsgBoxStyle.Exclamation + _
					   MsgBoxStyle.OkOnly, "Invalid Path or Filename")


		Catch exp As Exception
			' These closes release the files left open by the failure, so they stay usable
			' afterwards.
			If ControlMain.fsInput IsNot Nothing Then ControlMain.fsInput.Close()
			If ControlMain.fsOutput IsNot Nothing Then ControlMain.fsOutput.Close()
			If Direction = CryptoAction.ActionDecrypt Then

				Dim MYFileInfo As FileInfo
				' A failed decryption removes DataLog1.csv from the startup folder.
				MYFileInfo = New FileInfo(Application.StartupPath & ("\DataLog1.csv"))
				Call MYFileInfo.Delete()

				MsgBox("Please check to make sure that you entered the correct" _
				& "password.", MsgBoxStyle.Exclamation + _
						   MsgBoxStyle.OkOnly, "Invalid Password")

			Else
				MsgBox("This file cannot be encrypted.", MsgBoxStyle.Exclamation + _
						   MsgBoxStyle.OkOnly, "Invalid File")
			End If
		End Try
	End Sub
	''' <summary>
	''' Uses the same steps as above, but the streams pass back to the caller, and encryption always
	''' deletes strInputFile.
	''' </summary>
	Public Shared Sub AuditEncryptOrDecryptFile(ByVal strInputFile As String, ByVal strOutputFile As String, ByVal bytKey() As Byte, ByVal bytIV() As Byte, ByVal Direction As CryptoAction, ByRef fsInput As FileStream, ByRef fsOutput As FileStream)
		Dim lngBytesProcessed As Long = 0 'Running count of bytes processed
		Dim lngFileLength As Long 'The length of the input file
		Dim intBytesInCurrentBlock As Integer 'Current bytes being processed
		Dim csCryptoStream As CryptoStream = Nothing
		Dim cspRijndael As New System.Security.Cryptography.RijndaelManaged
		Dim bytBuffer(4096) As Byte
		Try


			fsInput = New System.IO.FileStream(strInputFile, System.IO.FileMode.Open, System.IO.FileAccess.Read)
			fsOutput = New System.IO.FileStream(strOutputFile, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
			fsOutput.SetLength(0)
			lngBytesProcessed = CType(0, Long)
			lngFileLength = fsInput.Length

			Select Case Direction
				Case CryptoAction.ActionEncrypt
					csCryptoStream = New CryptoStream(fsOutput, cspRijndael.CreateEncryptor(bytKey, bytIV), CryptoStreamMode.Write)
				Case CryptoAction.ActionDecrypt
					csCryptoStream = New CryptoStream(fsOutput, cspRijndael.CreateDecryptor(bytKey, bytIV), CryptoStreamMode.Write)
			End Select
			Do While lngBytesProcessed < lngFileLength
				intBytesInCurrentBlock = CType(fsInput.Read(bytBuffer, 0, 4096), Integer)
				csCryptoStream.Write(bytBuffer, 0, intBytesInCurrentBlock)
				lngBytesProcessed = lngBytesProcessed + CType(intBytesInCurrentBlock, Long)
			Loop
			csCryptoStream.Close()
			fsInput.Close()
			fsOutput.Close()
			' No flag guards this delete, and decryption never deletes its input.
			If Direction = CryptoAction.ActionEncrypt Then
				Dim MYFileInfo As FileInfo
				MYFileInfo = New FileInfo(strInputFile)
				Call MYFileInfo.Delete()
			End If
		Catch exp As Exception When Err.Number = 53
			MsgBox("Please check to make sure the path and filename" _
			& "are correct and if the file exists.", MsgBoxStyle.Exclamation + _
					   MsgBoxStyle.OkOnly, "Invalid Path or Filename")


		Catch exp As Exception
			If fsInput IsNot Nothing Then fsInput.Close()
			If fsOutput IsNot Nothing Then fsOutput.Close()
			' Unlike the first routine, a failed decryption here removes no file.
			If Direction = CryptoAction.ActionDecrypt Then
				MsgBox("Please check to make sure that you entered the correct" _
				& "password.", MsgBoxStyle.Exclamation + _
						   MsgBoxStyle.OkOnly, "Invalid Password")
			Else
				MsgBox("This file cannot be encrypted.", MsgBoxStyle.Exclamation + _
						   MsgBoxStyle.OkOnly, "Invalid File")
			End If
		End Try
	End Sub
End Class
