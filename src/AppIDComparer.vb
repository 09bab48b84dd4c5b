Class AppIDComparer
	Implements IComparer

	''' <summary>
	''' Orders items by RpaDiNo, then by RpaApptEffDate when the numbers tie.
	''' </summary>
	Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare

		Try
			Dim RpaDiNoX As Integer = 0
			Dim RpaDiNoY As Integer = 0

			Try
				' If the cast or member access throws, the number stays 0 and compares as 0.
				RpaDiNoX = CType(x, DPERSAPPT).Value.RpaDiNo
			Catch ex As Exception
			End Try
			Try
				RpaDiNoY = CType(y, DPERSAPPT).Value.RpaDiNo
			Catch ex As Exception
			End Try

			If IsNothing(RpaDiNoX) And IsNothing(RpaDiNoY) Then
				Return 0
			ElseIf IsNothing(RpaDiNoX) Then
				Return -1
			ElseIf IsNothing(RpaDiNoY) Then
				Return 1
			End If

			' Equal numbers, for example 4 and 4, fall through to the date comparison, while 3
			' against 5 returns -1 at once.
			If RpaDiNoX = RpaDiNoY Then
			Else
				If RpaDiNoX < RpaDiNoY Then
					Return -1
				Else
					Return 1
				End If
			End If
		Catch ex As Exception
		End Try

		Try
			' Nothing here gives Date's default value, which stays in place if reading the date
			' throws.
			Dim RpaApptEffDateX As Date = Nothing
			Dim RpaApptEffDateY As Date = Nothing

			Try
				RpaApptEffDateX = CType(x, DPERSAPPT).Value.RpaApptEffDate
			Catch ex As Exception
			End Try
			Try
				RpaApptEffDateY = CType(y, DPERSAPPT).Value.RpaApptEffDate
			Catch ex As Exception
			End Try

			If IsNothing(RpaApptEffDateX) And IsNothing(RpaApptEffDateY) Then
				Return 0
			ElseIf IsNothing(RpaApptEffDateX) Then
				Return -1
			ElseIf IsNothing(RpaApptEffDateY) Then
				Return 1
			End If

			If RpaApptEffDateX = RpaApptEffDateY Then
				Return 0
			ElseIf RpaApptEffDateX < RpaApptEffDateY Then
				Return -1
			Else
				Return 1
			End If
		Catch ex As Exception
			' Any exception while comparing dates makes the two items count as equal.
			Return 0
		End Try

	End Function

End Class
