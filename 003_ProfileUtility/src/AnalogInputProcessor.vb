' Appends the values of the selected analog inputs to a CSV data row. It finds checkboxes, value
' labels and units by building property names and reading them through reflection. Channels are
' named by two digits, module 1 to 6 followed by input 1 to 4, from "11" to "64", and each checked
' channel adds one field in that order.
Imports System.Reflection

Public Class AnalogInputProcessor
    Private ReadOnly _analog As Analog
    Private ReadOnly _dataLogSettings As DataLogSettings
    Private ReadOnly _setupInfo As SetupInfo

    Public Sub New(analog As Analog, dataLogSettings As DataLogSettings, setupInfo As SetupInfo)
        _analog = analog
        _dataLogSettings = dataLogSettings
        _setupInfo = setupInfo
    End Sub

    Public Function ProcessAnalogInputs(ByRef dataRow As String) As Integer
        Dim invalidError As Integer = 0
        ' Each tuple is a module number and its input count, giving 24 channels. A missing AInCkBx
        ' property reads as Nothing, which CBool turns into False, so that channel is skipped.
        Dim ainPrefixes As (Integer, Integer)() = {(1, 4), (2, 4), (3, 4), (4, 4), (5, 4), (6, 4)}

        For Each prefix In ainPrefixes
            For j = 1 To prefix.Item2
                Dim controlName As String = $"{prefix.Item1}{j}"
                If CBool(GetPropertyValue(_dataLogSettings, $"AInCkBx{controlName}")) Then
                    Dim valueLabel = GetPropertyValue(_analog, $"AinValueLbl{controlName}")
                    Dim unit = GetPropertyValue(_setupInfo, $"Units{controlName}")

                    If valueLabel IsNot Nothing Then
                        If Not valueLabel.Text.Contains("X") Then
                            dataRow &= "," & valueLabel.Text
                        Else
                            dataRow &= ",NA"
                        End If
                    Else
                        ' A missing value label adds no field and sets the error to 59 plus the
                        ' channel number; for example channel 23 gives 82, and a later missing
                        ' channel overwrites an earlier code.
                        invalidError = 59 + Convert.ToInt32(controlName)
                    End If
                End If
            Next
        Next

        Return invalidError
    End Function

    Private Function GetPropertyValue(obj As Object, propertyName As String) As Object
        If obj Is Nothing Then
            Return Nothing
        End If

        Try
            Dim prop As PropertyInfo = GetPropertyInfo(obj, propertyName)
            If prop Is Nothing Then
                Return Nothing
            Else
                Return prop.GetValue(obj, Nothing)
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Searches public and non-public, instance and static properties, so private members of the
    ''' settings and form objects are found too; an empty name returns Nothing without a lookup.
    ''' </summary>
    Private Function GetPropertyInfo(obj As Object, propertyName As String) As PropertyInfo
        If obj Is Nothing OrElse String.IsNullOrEmpty(propertyName) Then
            Return Nothing
        Else
            ' Use GetProperty with specific BindingFlags
            Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static
            Return obj.GetType().GetProperty(propertyName, flags)
        End If
    End Function


End Class
