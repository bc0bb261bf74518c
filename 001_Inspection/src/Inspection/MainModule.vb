' Entry point that takes four arguments (XML data file, template path, output workbook path,
' multisheet flag) and passes them to ExtExcelHandler, whose disposal releases the Excel objects.
Namespace Inspection
	Module MainModule

		<STAThread>
		Public Sub Main(args As String())
			Try

				If args.Length = 4 Then
					Dim multisheet As Boolean = False

					' Any fourth argument other than "true" in any letter case leaves multisheet
					' False.
					If args(3).ToUpper.Equals("TRUE") Then multisheet = True

					Using exportXL As New ExtExcelHandler
						exportXL.createSpreadsheet(args(0), args(1), multisheet, args(2))
					End Using

				Else
					MsgBox("Number of arguments not right!")
				End If
			Catch ex As Exception
				MsgBox(AppStrings.noExcelApplication, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, AppStrings.msgError)
			End Try
		End Sub

	End Module
End Namespace
