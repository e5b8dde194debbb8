''' <summary>
''' Lets the user assign a type to each enterprise field, then on Finish writes the field names,
''' constants and types to registry settings and passes control to the main window. Both combo
''' handlers share the global enterprisefieldtype array through a 1-based slot, SelectedIndex + 1.
''' </summary>
Public Class FormGetEnterpriseFieldsStatus

  Private Sub FieldName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFieldName.SelectedIndexChanged

    ' Combo index 0 maps to array slot 1, so picking a name shows the type stored for that field.
    cbFieldType.Text = enterprisefieldtype(cbFieldName.SelectedIndex + 1)
  End Sub

  Private Sub FieldType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFieldType.SelectedIndexChanged

    ' Writes the chosen type back to the same slot, keeping the combo and the array in step.
    enterprisefieldtype(cbFieldName.SelectedIndex + 1) = cbFieldType.Text
  End Sub

  Private Sub FormGetEnterpriseFieldsStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

  End Sub

  Private Sub HANDLEOK()

    Dim msgb As String
    Dim temp As String
    Dim i As Integer
    Dim temp1, temp2, temp3 As String
    Dim regkey As String

    FNname = "frmGetEnterPriseFieldsStatus_OK"
    Try


      temp1 = ""
      temp2 = ""
      temp3 = ""

      'init the runtime field type counters
      nEnterpriseCostFields = 0
      ' These counters are zeroed here, before the type lists are rebuilt at the end of this
      ' method.
      nEnterpriseDateFields = 0
      nEnterpriseDurationFields = 0
      nEnterpriseFlagFields = 0
      nEnterpriseNumberFields = 0
      nEnterpriseTextFields = 0

      'Save the fields list  to the registry
      If enterprisefieldcount > 0 Then
        ' Names and constants get a comma after each entry, but the types are joined with no
        ' separator.
        For i = 0 To enterprisefieldcount
          temp1 = temp1 & enterprisefields(i) & ","
          temp2 = temp2 & enterprisecontants(i) & ","
          temp3 = temp3 & enterprisefieldtype(i)
        Next
        'finish out the string
        temp1 = temp1 & enterprisefields(enterprisefieldcount)
        temp2 = temp2 & enterprisecontants(enterprisefieldcount)
        temp3 = temp3 & enterprisefieldtype(enterprisefieldcount)

      Else
        If enterprisefieldcount = 1 Then
          temp1 = enterprisefields(1)

        End If
      End If
      regkey = "EnterpriseFieldList"
      Saveregistrysetting(regkey, temp1)

      regkey = "enterprisefieldtypes"
      Saveregistrysetting(regkey, temp3)

      regkey = "EnterpriseFieldConstants"
      Saveregistrysetting(regkey, temp2)

      regkey = "EnterpriseFieldsCount"
      Saveregistrysetting(regkey, enterprisefieldcount)

      regkey = "iEnterprisefieldsloaded"
      temp = "1"
      Saveregistrysetting(regkey, temp)
      ' Only after every setting is saved are the type lists rebuilt and the main window's flag
      ' list refreshed.
      Buildenterprisefieldtypelists()

      FormMainWindow.Addenterprisefieldstoflaglist()

      FormMainWindow.Show()
      Me.Hide()

    Catch ex As Exception
      ' On any exception the error is logged as E1, and this form stays shown because Hide is
      ' never reached.
      msgb = "E1"
      Logerrormessage(msgb, "frmGetEnterPriseFieldsStatus_OK")
    End Try

  End Sub

  Private Sub BTNCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
  End Sub

  Private Sub WIZCANCELBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZCANCELBUTTON.Click
    CleanupAndEnd()
  End Sub

  Private Sub WIZFINISHBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WIZFINISHBUTTON.Click
    HANDLEOK()
  End Sub
End Class
