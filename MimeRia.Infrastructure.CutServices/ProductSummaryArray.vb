' Aggregates ProductSummary rows into a list keyed on plan level, cut flag and product ID. Add
' first converts the incoming length from millimeters or inches, then either merges quantity and
' total length into a matching row or stores a new copy. WriteXML writes every row as one
' productSummary element of an XML file.
Option Strict On 
Option Explicit On

Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM

Public Class ProductSummaryArray
	Private _productSummary As ArrayList

	Public Sub New()
		_productSummary = New ArrayList
	End Sub

	' Public Methods

	Public Function Add(ByRef productSummary As ProductSummary) As Boolean
		' uom, planLevel and productID must not be Nothing, since ToLower and Equals are called on
		' them during conversion and matching.
		Dim i As Integer
		Dim ps As ProductSummary
		Dim newProductSummary As ProductSummary

		' Convert the UOM and length
		If productSummary.uom.ToLower.Equals(UOM.millimeter.ToString) = True Then
			' need to convert
			productSummary.uom = UOM.inch.Description.ToString
			' For 254 mm the length becomes 254 / 25.4 = 10 inches.
			productSummary.len = productSummary.len / 25.4	' of cource there is a UOM object that keeps track of the conversions
		End If

		' These checks run in order and write into the caller's object, so it leaves Add holding
		' the converted unit and length.
		If productSummary.uom.ToLower.Equals(UOM.inch.ToString) = True Then
			' need to convert
			productSummary.uom = UOM.feet.Description.ToString
			' For 30 inches the length becomes 30 / 12 = 2.5 feet.
			productSummary.len = productSummary.len / 12
		End If

		If productSummary.uom.ToLower.Equals(UOM.feet.Description.ToString) Then
			' nothing to do
		End If

		' Look at all the ProductSummary period-category-product-uom already in Summary
		For i = 0 To _productSummary.Count - 1
			'if this (period, category, product) is already in the ArrayList, increment both Quantity and totalLength 
			If productSummary.planLevel.Equals(CType(_productSummary(i), ProductSummary).planLevel) = True And
				productSummary.isCuttable = CType(_productSummary(i), ProductSummary).isCuttable And
				productSummary.productID.Equals(CType(_productSummary(i), ProductSummary).productID) = True Then
				' already here
				ps = CType(_productSummary(i), ProductSummary)
				' A match adds the quantity, and len grows by quantity times per-piece length: a
				' row at qty 2, len 20 taking qty 3 at 4 becomes qty 5, len 32. Unit is not part
				' of the key.
				ps.qty = ps.qty + productSummary.qty
				ps = CType(_productSummary(i), ProductSummary)
				ps.len = ps.len + (productSummary.qty * productSummary.len)
				' Returning here keeps one row per key, since new rows are made only when no match
				' is found.
				Return True
			End If
		Next	' for

		' not in array, create a new entry and add it to the array
		newProductSummary = New ProductSummary

		newProductSummary.projectName = productSummary.projectName
		newProductSummary.siteName = productSummary.siteName
		newProductSummary.jobID = productSummary.jobID
		newProductSummary.jobName = productSummary.jobName
		newProductSummary.materialList = productSummary.materialList
		newProductSummary.planLevel = productSummary.planLevel
		newProductSummary.isCuttable = productSummary.isCuttable
		newProductSummary.productID = productSummary.productID
		newProductSummary.desc = productSummary.desc
		newProductSummary.qty = productSummary.qty
		newProductSummary.uom = productSummary.uom

		' A stored row's len is a total: qty 4 at 2.5 each gives 10.
		newProductSummary.len = productSummary.qty * productSummary.len

		' The list holds this copy, so later changes to the caller's object do not alter the row.
		_productSummary.Add(newProductSummary)

		Return True
	End Function

	Public Sub Display()
		Dim i As Integer
		Dim s As String = ""

		For i = 0 To _productSummary.Count - 1
			s = ""
			s += " projectName "
			s += CType(_productSummary.Item(i), ProductSummary).projectName
			s += " siteName "
			s += CType(_productSummary.Item(i), ProductSummary).siteName
			s += " jobID "
			s += CType(_productSummary.Item(i), ProductSummary).jobID
			s += " jobName "
			s += CType(_productSummary.Item(i), ProductSummary).jobName
			s += " materialList "
			s += CType(_productSummary.Item(i), ProductSummary).materialList

			s += " planLevel "
			s += CType(_productSummary.Item(i), ProductSummary).planLevel
			s += " isCuttable "
			s += CType(_productSummary.Item(i), ProductSummary).isCuttable.ToString
			s += " productID "
			s += CType(_productSummary.Item(i), ProductSummary).productID

			s += " productDescription "
			s += CType(_productSummary.Item(i), ProductSummary).desc
			s += " productQuantity "
			s += CType(_productSummary.Item(i), ProductSummary).qty.ToString
			s += " unitOfMeasurement "
			s += CType(_productSummary.Item(i), ProductSummary).uom
			s += " decimalLength "
			s += CType(_productSummary.Item(i), ProductSummary).len.ToString
		Next

	End Sub

	Public Sub WriteXML(ByVal filename As String)

		Dim i As Integer
		Dim s As String
		Dim sw As System.IO.StreamWriter = Nothing

		Try
			' StreamWriter replaces any existing file; an open failure is rethrown before anything
			' is written.
			sw = New System.IO.StreamWriter(filename)
		Catch e As Exception
			Throw
		End Try

		' Child elements carry no prefix and no default namespace is declared, so only the root
		' element is in the ProductSummary namespace.
		sw.WriteLine("<xs:materialListProductSummary xmlns:xs=""http://schemas.example/OptiFab/ProductSummary"" xsi:schemaLocation=""http://schemas.example/OptiFab/ProductSummary materialListProductSummary.xsd"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">")

		For i = 0 To _productSummary.Count - 1

			' new format
			sw.WriteLine("<productSummary>")

			' Escape turns XML special characters in each text value into entity references so the
			' values cannot break the element markup.
			sw.WriteLine("<projectName>" + System.Security.SecurityElement.Escape(CType(_productSummary.Item(i), ProductSummary).projectName) + "</projectName>")
			sw.WriteLine("<siteName>" + System.Security.SecurityElement.Escape(CType(_productSummary.Item(i), ProductSummary).siteName) + "</siteName>")
			sw.WriteLine("<jobID>" + System.Security.SecurityElement.Escape(CType(_productSummary.Item(i), ProductSummary).jobID) + "</jobID>")
			sw.WriteLine("<jobName>" + System.Security.SecurityElement.Escape(CType(_productSummary.Item(i), ProductSummary).jobName) + "</jobName>")
			sw.WriteLine("<materialList>" + System.Security.SecurityElement.Escape(CType(_productSummary.Item(i), ProductSummary).materialList) + "</materialList>")


			sw.WriteLine("<planLevel>" + System.Security.SecurityElement.Escape(CType(_productSummary.Item(i), ProductSummary).planLevel) + "</planLevel>")
			' Lower-casing gives true or false, the same form the import XPath tests with
			' isCuttable='true'.
			sw.WriteLine("<isCuttable>" + CType(_productSummary.Item(i), ProductSummary).isCuttable.ToString().ToLower + "</isCuttable>")
			sw.WriteLine("<productID>" + System.Security.SecurityElement.Escape(CType(_productSummary.Item(i), ProductSummary).productID) + "</productID>")

			sw.WriteLine("<productDescription>" + System.Security.SecurityElement.Escape(CType(_productSummary.Item(i), ProductSummary).desc) + "</productDescription>")
			sw.WriteLine("<productQuantity>" + CType(_productSummary.Item(i), ProductSummary).qty.ToString + "</productQuantity>")
			sw.WriteLine("<unitOfMeasurement>" + System.Security.SecurityElement.Escape(CType(_productSummary.Item(i), ProductSummary).uom) + "</unitOfMeasurement>")
			' The invariant culture always writes a period as the decimal separator.
			sw.WriteLine("<decimalLength>" + CType(_productSummary.Item(i), ProductSummary).len.ToString(System.Globalization.CultureInfo.InvariantCulture) + "</decimalLength>")

			sw.WriteLine("</productSummary>")
		Next

		sw.WriteLine("</xs:materialListProductSummary>")

		sw.Close()

	End Sub

End Class
