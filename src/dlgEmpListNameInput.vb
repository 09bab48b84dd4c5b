' Prompts for a collection name and an employee list name, each of which the caller can prefill
' and lock or unlock. Before showing the dialog, the caller sets CurrInputRequest. When the dialog
' is shown, DisplayData copies that request into the two text boxes and creates a fresh
' CurrInputResponse. Either button then calls GetData to store both trimmed texts in
' CurrInputResponse. OK closes only when ValidateData passes, while Cancel always closes.
Imports System.Windows.Forms

Public Class dlgEmpListNameInput

#Region " Class Declarations "

   'Input Class
   Public Class EmpListNameInputRequest
      ''' <summary>
      ''' Becomes the collection name box's Editable flag, which also decides whether that box
      ''' receives the initial focus.
      ''' </summary>
      Public EnableCollectionNameInput As Boolean
      Public PrefillCollectionName As String = String.Empty
      Public EnableListNameInput As Boolean
      Public PrefillListName As String = String.Empty

      Public Sub New()

      End Sub

      Public Sub New(ByVal enableCollectionNameInput As Boolean,
                     ByVal prefillCollectionName As String,
                     ByVal enableListNameInput As Boolean,
                     ByVal prefillListName As String)
         Me.EnableCollectionNameInput = enableCollectionNameInput
         Me.PrefillCollectionName = prefillCollectionName
         Me.EnableListNameInput = enableListNameInput
         Me.PrefillListName = prefillListName
      End Sub

   End Class

   'Output Class
   Public Class EmplListNameInputResponse
      Public CollectionName As String
      Public ListName As String
   End Class

#End Region

#Region " Public Data Fields "

   ''' <summary>
   ''' Read only by DisplayData during the Shown event, so it must be assigned before the dialog is
   ''' displayed.
   ''' </summary>
   Public CurrInputRequest As EmpListNameInputRequest
   ''' <summary>
   ''' Replaced by a new instance each time the dialog is shown, then filled by GetData when either
   ''' button is clicked.
   ''' </summary>
   Public CurrInputResponse As EmplListNameInputResponse

#End Region

#Region " Events "

   Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
      ' On failure the message box appears and the dialog stays open with its result unset.
      If Not ValidateData() Then
         MsgBox("Enter a name.", MsgBoxStyle.Exclamation, Me.Text)
         Return
      End If
      GetData()
      Me.DialogResult = System.Windows.Forms.DialogResult.OK
      Me.Close()
   End Sub

   Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
      ' Cancel also records the trimmed texts, so the response holds whatever was typed even
      ' though the result is Cancel.
      GetData()
      Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.Close()
   End Sub

   Private Sub dlgEmpListNameInput_Shown(ByVal sender As Object,
                                         ByVal e As System.EventArgs) Handles Me.Shown

      Try
         DisplayData()

         ' SelectAll lets typing replace the prefilled name; a locked collection box sends focus
         ' to the list name box instead.
         If txtCollectionName.Editable = True Then
            txtCollectionName.Focus()
            txtCollectionName.SelectAll()
         Else
            txtEmployeeListName.Focus()
            txtEmployeeListName.SelectAll()
         End If
      Catch ex As Exception
      End Try

   End Sub

#End Region

#Region " Display Data Procedure "

   Private Sub DisplayData()
      Try
         txtCollectionName.Text = CurrInputRequest.PrefillCollectionName
         txtCollectionName.Editable = CurrInputRequest.EnableCollectionNameInput
         txtEmployeeListName.Text = CurrInputRequest.PrefillListName
         txtEmployeeListName.Editable = CurrInputRequest.EnableListNameInput
         ' GetData writes into this instance, so it depends on DisplayData having reached this
         ' line.
         CurrInputResponse = New EmplListNameInputResponse
      Catch ex As Exception
      End Try
   End Sub

#End Region

#Region " Validate Data Function "

   ''' <summary>
   ''' A locked box always passes; for example, a locked collection box with a list name of "  "
   ''' fails because the editable list name trims to empty.
   ''' </summary>
   Private Function ValidateData() As Boolean

      ' A name that can be entered may not be left blank.
      Dim bSuccess As Boolean = (Not txtCollectionName.Editable OrElse Trim(txtCollectionName.Text) <> "") AndAlso
                                (Not txtEmployeeListName.Editable OrElse Trim(txtEmployeeListName.Text) <> "")

      ValidateData = bSuccess

   End Function

#End Region

#Region " Get Data Procedure "

   Private Sub GetData()

      CurrInputResponse.CollectionName = Trim(txtCollectionName.Text)
      CurrInputResponse.ListName = Trim(txtEmployeeListName.Text)

   End Sub

#End Region

End Class
