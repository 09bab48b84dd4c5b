' Defines the data passed to and from an employee list update: a request object that writes itself
' as one fixed-width text record, the mode letters placed in that record, a tally of grid import
' outcomes, and a result pairing success with an error message. The constructors fill the request,
' ToString builds the record, and Clone gives a copy with its own number array.
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class dlgEmployeeListEditor
  Inherits Form

  Public Class EmployeeListUpdateRequestParms
    Implements ICloneable

    ''' <summary>
    ''' Defaults to the current user's value from TELTANORClass, and ToString pads it to three
    ''' characters with zeros.
    ''' </summary>
    Public Dist As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
    Public UpdateMode As EmployeeListUpdateMode
    Public ListID As String
    Public ListDesc As String
    Public ReadOnly TotalSSNsSent As Integer
    Private RFU As String = Space(50)       ' Reserved for future use data
    Public DiSSNNumbers() As String

    Public Sub New()
      ' default constructor needed for CLONE to work
    End Sub

    Public Sub New(updateMode As EmployeeListUpdateMode, listID As String, listDesc As String)
      Me.New(updateMode, listID, listDesc, Nothing)
    End Sub

    ''' <summary>
    ''' The array is stored as given, not copied, so changes the caller makes to it later appear in
    ''' the record.
    ''' </summary>
    Public Sub New(updateMode As EmployeeListUpdateMode, listID As String, listDesc As String, diSSNarray As String())
      Me.UpdateMode = updateMode
      Me.ListID = listID
      Me.ListDesc = listDesc
      Me.DiSSNNumbers = diSSNarray
    End Sub

    ''' <summary>
    ''' Field widths in order are Dist 3, mode 1 (every enum name is one letter), ListID 6, ListDesc
    ''' 30, count 3, reserved 50, then 12 per number. With two numbers the record is 93 + 24 = 117
    ''' characters.
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim sb As New System.Text.StringBuilder

      sb.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
      sb.Append([Enum].GetName(GetType(EmployeeListUpdateMode), UpdateMode))
      sb.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.ListID, 6, " "c, True))
      sb.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.ListDesc, 30, " "c, True))
      Dim count As Integer = 0
      If Me.DiSSNNumbers IsNot Nothing Then
        count = DiSSNNumbers.Length
      End If

      ' A null array counts as zero, and counts above 999 give more than three digits, which
      ' widens the header.
      sb.Append(Format(count, "000"))

      sb.Append(RFU)

      If count > 0 Then
        For Each diSSN As String In Me.DiSSNNumbers
          sb.Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(diSSN, 12, " "c, True))
        Next
      End If

      Return sb.ToString
    End Function

    Public Function Clone() As Object Implements ICloneable.Clone
      ' make sure to include any and all new parms when they are added

      Dim x As New EmployeeListUpdateRequestParms()

      With x
        .Dist = Me.Dist
        .UpdateMode = Me.UpdateMode
        .ListID = Me.ListID
        .ListDesc = Me.ListDesc
        If Me.DiSSNNumbers IsNot Nothing Then
          Try
            ' An empty source gives ReDim with an upper bound of -1, which is a zero-length array,
            ' so the clone stays non-null.
            ReDim .DiSSNNumbers(Me.DiSSNNumbers.Length - 1)
            Array.Copy(Me.DiSSNNumbers, .DiSSNNumbers, Me.DiSSNNumbers.Length)
          Catch ex As Exception
          End Try
        End If


      End With

      Return x

    End Function

  End Class  ' EmployeeListUpdateRequestParms

  ''' <summary>
  ''' Only these names are written into the record, so the letters themselves are the mode codes.
  ''' </summary>
  Public Enum EmployeeListUpdateMode
    A
    U
    R
    D
  End Enum


  Public Class GridImportStatus
    Public Property DuplicateCount As Integer
    Public Property DuplicateDataTable As DataTable
    Public Property InAccessibleCount As Integer
    Public Property InAccessibleDataTable As DataTable
    Public Property InvalidDiSSNCount As Integer
    Public Property InvalidDiSSNDataTable As DataTable
    Public Property TotalRequested As Integer
    Public Property TotalImported As Integer

  End Class ' GridImportStatus

  Public Class EmployeeListUpdateResult
    Public Successful As Boolean
    Public newListID As String
    Public ErrorMessage As String

    ''' <summary>
    ''' newListID is not set here and has to be assigned separately.
    ''' </summary>
    Public Sub New(success As Boolean, errMsg As String)
      Me.Successful = success
      Me.ErrorMessage = errMsg
    End Sub
  End Class


End Class
