Option Strict On
Option Explicit On
Imports System.Net.Sockets
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office.Interop.Excel

Partial Public Class Send

    ''' <summary>
    ''' Returns the lowest profile number from 1 to 40 that no entry uses, or -1 when the list is
    ''' full. For example, entries "1:A" and "3:B" give 2.
    ''' </summary>
    Public Shared Function FindAvailableProfileSlot(ProfileEditor As ProfileEditor) As Integer
        Try
            ' Check if we've reached the maximum limit
            If ProfileEditor.ProfileLstBx.Items.Count >= 40 Then
                ' The count check runs before any parsing, so 40 items block a new profile even if
                ' some of them carry no valid number.
                MessageBox.Show("Maximum number of profiles (40) reached. Please select a profile to overwrite.",
                          "Profile Limit Reached", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return -1
            End If

            ' Get all existing profile numbers
            Dim usedNumbers(41) As Boolean ' Index 0 unused, 1-40 for profile numbers

            ' Mark used numbers
            For Each Item In ProfileEditor.ProfileLstBx.Items
                Dim itemText As String = Item.ToString()
                Dim separatorIndex As Integer = itemText.IndexOf(":")

                ' Requires at least one character before the colon. Entries with no colon, or
                ' starting with ":", mark no number as used.
                If separatorIndex > 0 Then
                    Dim numberPart As String = itemText.Substring(0, separatorIndex)
                    Dim profileNumber As Integer

                    ' Numbers outside 1 to 40 are ignored, so they never block a slot or index
                    ' past the array.
                    If Integer.TryParse(numberPart, profileNumber) AndAlso
                       profileNumber >= 1 AndAlso profileNumber <= 40 Then
                        usedNumbers(profileNumber) = True
                    End If
                End If
            Next

            ' Find first available number
            For i As Integer = 1 To 40
                If Not usedNumbers(i) Then
                    Return i
                End If
            Next

            ' If we get here, something is wrong
            Return -1

        Catch ex As Exception

        End Try
    End Function

    ' Helper method to save new profile
    Public Sub SaveNewProfile(profileName As String)
        Dim newNumber As Integer = FindAvailableProfileSlot(ProfileEditor)

        ' On -1 nothing is added, so the list never grows past the limit here.
        If newNumber <> -1 Then
            ' Create new profile entry in format "NUMBER:NAME"
            Dim newProfileEntry As String = newNumber.ToString() & ":" & profileName

            ' Add to profile listbox
            ProfileEditor.ProfileLstBx.Items.Add(newProfileEntry)

            ' Sort the list by number for better organization
            SortProfileListBox()
        Else
            ' Profile limit reached - message already shown by FindAvailableProfileSlot
        End If
    End Sub

    ' Sort profiles by number for cleaner display
    Private Sub SortProfileListBox()
        ' Get all items
        Dim items As New List(Of String)

        For Each Item In ProfileEditor.ProfileLstBx.Items
            items.Add(Item.ToString())
        Next

        ' Sort by profile number
        items.Sort(
            Function(x, y)
                ' Extract numbers for comparison
                Dim numX As Integer = GetProfileNumber(x)
                Dim numY As Integer = GetProfileNumber(y)
                ' Items without a parsable number compare as 0 and sort ahead of profile 1.
                ' List.Sort is not stable, so entries with equal numbers may swap order.
                Return numX.CompareTo(numY)
            End Function)

        ' Clear and re-add in sorted order
        ProfileEditor.ProfileLstBx.Items.Clear()
        For Each item In items
            ProfileEditor.ProfileLstBx.Items.Add(item)
        Next
    End Sub

    ' Helper function to extract profile number from listbox item
    Private Function GetProfileNumber(item As String) As Integer
        Dim separatorIndex As Integer = item.IndexOf(":")
        If separatorIndex > 0 Then
            Dim numberPart As String = item.Substring(0, separatorIndex)
            Dim profileNumber As Integer
            If Integer.TryParse(numberPart, profileNumber) Then
                Return profileNumber
            End If
        End If
        Return 0 ' Default for sorting
    End Function

    ' Method to check slot availability
    Private Function GetAvailableSlotInfo() As (availableNumber As Integer, hasSlots As Boolean, isFull As Boolean)
        ' Check if full
        If ProfileEditor.ProfileLstBx.Items.Count >= 40 Then
            ' Applies the same rules as FindAvailableProfileSlot but shows no message, leaving the
            ' warning to the caller.
            Return (-1, False, True)
        End If

        ' Find available number
        Dim usedNumbers(41) As Boolean

        For Each Item In ProfileEditor.ProfileLstBx.Items
            Dim itemText As String = Item.ToString()
            Dim separatorIndex As Integer = itemText.IndexOf(":")

            If separatorIndex > 0 Then
                Dim numberPart As String = itemText.Substring(0, separatorIndex)
                Dim profileNumber As Integer

                If Integer.TryParse(numberPart, profileNumber) AndAlso
                   profileNumber >= 1 AndAlso profileNumber <= 40 Then
                    usedNumbers(profileNumber) = True
                End If
            End If
        Next

        For i As Integer = 1 To 40
            If Not usedNumbers(i) Then
                Return (i, True, False)
            End If
        Next

        Return (-1, False, True)
    End Function
End Class

Public Class SensorInput

    Public Shared Function Check(ByVal Flag1 As Boolean) As Object
        Return Flag1
    End Function
    Public Shared Function CheckEdit(ByVal Flag1 As Boolean, Setup As SetupEdit) As Object
        Flag1 = False
        Return Flag1
    End Function

End Class
