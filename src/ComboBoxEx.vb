''' <summary>
''' A list-only drop-down whose Value converts between an integer and the selection. When NA is
''' False, Value is the selected position. When NA is True, Value is the integer GetInt gives for
''' the selected item, and setting it looks the number up in the item texts.
''' </summary>
Public Class ComboBoxEx : Inherits ComboBox
  'Constructor
  Public Sub New()
    Me.DropDownStyle = ComboBoxStyle.DropDownList
  End Sub
  'field
  Private _na As Boolean
  'property & (corresponding) Method
  <System.ComponentModel.DefaultValue(False)> _
  Public Property NA() As Boolean
    Get
      Return _na
    End Get
    Set(ByVal value As Boolean)
      _na = value
    End Set
  End Property
  Public Property Value() As Integer
    Get
      ' Both modes return -1 when the list is empty or nothing is selected.
      If Items.Count > 0 AndAlso SelectedIndex > -1 Then
        If _na Then
          Return GetInt(SelectedItem)
        Else
          Return SelectedIndex
        End If
      Else
        Return -1
      End If
    End Get
    Set(ByVal newValue As Integer)
      If Items.Count > 0 Then
        If _na Then
          ' FindString matches by prefix, so 1 selects the first item whose text starts with "1".
          ' Negative or unmatched values select the "N/A" item, or nothing if there is none.
          If newValue > -1 AndAlso FindString(newValue) > -1 Then
            SelectedIndex = FindString(newValue)
          Else
            SelectedIndex = FindString("N/A")
          End If
        Else
          Select Case newValue
            Case 0 To Items.Count - 1
              SelectedIndex = newValue
            Case Else : SelectedIndex = -1
          End Select
        End If
      Else
        SelectedIndex = -1
      End If
    End Set
  End Property
End Class
