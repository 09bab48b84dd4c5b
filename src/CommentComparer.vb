' Orders comment entries ascending by their CommentDate, read as an integer.
Imports GlobalServerCalls
Friend Class CommentComparer
	Implements IComparer(Of RCACommentEntry)
	Public Function Compare(x As RCACommentEntry, y As RCACommentEntry) As Integer Implements IComparer(Of RCACommentEntry).Compare
		Dim RetVal As Integer
		Try
			Dim xD As Integer = 00000000
			Dim yD As Integer = 00000000
			Try
				xD = CType(x.CommentDate, Integer)
				' A date that converts to 0 becomes 99999999 and sorts after real dates, while a
				' date that fails to convert keeps 0 and sorts first.
				If xD = 0 Then
					xD = 99999999
				End If
			Catch ex As Exception

			End Try
			Try
				yD = CType(y.CommentDate, Integer)
				If yD = 0 Then
					yD = 99999999
				End If
			Catch ex As Exception

			End Try

			If IsNothing(xD) And IsNothing(yD) Then
				RetVal = 0
			ElseIf IsNothing(xD) Then
				RetVal = -1
			ElseIf IsNothing(yD) Then
				RetVal = 1
			Else
				If xD < yD Then
					RetVal = -1
				ElseIf xD = yD Then
					RetVal = 0
				Else
					RetVal = 1
				End If
			End If
		Catch ex As Exception
			' Nothing becomes 0 for an Integer, so any failure reports the two entries as equal.
			RetVal = Nothing
		End Try
		Return RetVal
	End Function
End Class
