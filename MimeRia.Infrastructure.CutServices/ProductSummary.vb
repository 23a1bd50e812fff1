' One row of the material summary: a product on a plan level with its cut flag, quantity, unit and
' length, plus job fields.
Option Strict On
Option Explicit On 

Public Class ProductSummary

	Public projectName As String
	Public siteName As String
	Public jobID As String
	Public jobName As String
	Public materialList As String

	Public planLevel As String
	Public isCuttable As Boolean
	Public productID As String

	Public desc As String
	Public qty As Integer
	Public uom As String
	Public len As Double

End Class
