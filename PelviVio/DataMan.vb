''' <summary>
''' Lenient conversions of column values: Nothing, DBNull, empty or unparsable values give False or 0.
''' </summary>
Public Module DataMan

	Public Function ToBoolean(ByVal value As Object) As Boolean
		Try
			Return CBool(value)
		Catch ex As Exception
			Return False
		End Try
	End Function

	Public Function ToDecimal(ByVal value As Object) As Decimal
		Try
			Return CDec(value)
		Catch ex As Exception
			Return 0
		End Try
	End Function

	Public Function ToDouble(ByVal value As Object) As Double
		Try
			Return CDbl(value)
		Catch ex As Exception
			Return 0
		End Try
	End Function

End Module
