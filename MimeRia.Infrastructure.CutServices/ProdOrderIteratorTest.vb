' Checks that ProdOrderBuilderReal, WorkOrderFacade and ProdOrderIterator instances can be
' obtained, and that the work order iterator over NUnitTestWorkOrder.xml visits eleven work
' orders.
Imports NUnit.Framework

<TestFixture()> Public Class ProdOrderIteratorTest


    <SetUp()> Public Sub Init()

    End Sub

    <TearDown()> Public Sub Dispose()

    End Sub

    <Test()> Public Sub TestProdOrderBuilderGetInstance()
        Dim prodOrderIter As ProdOrderBuilderReal = ProdOrderBuilderReal.GetInstance

        Assert.IsNotNull(prodOrderIter)
    End Sub

    <Test()> Public Sub TestWorkOrderFacadeXMLDataSet()
        Dim workOrderFacade As WorkOrderFacade = WorkOrderFacade.GetInstance
        workOrderFacade.XMLDataSet( _
            New XMLDataSet("workOrderDefaultView.xsd", "NUnitTestWorkOrder.xml"))

        ' Only checks that XMLDataSet reads back as non-Nothing after the data set is supplied.
        Assert.IsNotNull(workOrderFacade.XMLDataSet)

    End Sub



    <Test()> Public Sub TestWorkOrderFacadeGetWOIterator()
        Dim workOrderFacade As WorkOrderFacade = WorkOrderFacade.GetInstance

        workOrderFacade.XMLDataSet( _
            New XMLDataSet("workOrderDefaultView.xsd", "NUnitTestWorkOrder.xml"))

        ' Instantiate a work order iterator
        Dim workOrderIter As System.Xml.XPath.XPathNodeIterator = workOrderFacade.GetWOIterator
        Dim workOrderCount As Integer = 0
        Console.WriteLine("*** TestWorkOrderFacadeGetWOIterator")
        ' workOrderIter in place and on the first entry
        Do
            Console.WriteLine(workOrderFacade.GetWOName(workOrderIter))
            ' The Do...Loop While body runs before the first MoveNext, so the starting entry is
            ' counted: eleven work orders give one initial pass plus ten successful moves.
            workOrderCount += 1

        Loop While workOrderIter.MoveNext
        Console.WriteLine("")

        ' workOrderIter in place on the last entry

        Assert.AreEqual(11, workOrderCount, "Number of work orders in NUnitTestWorkOrder.xml")
    End Sub


    <Test()> Public Sub ProdOrderIteratorGetInstance()

        Assert.IsNotNull(ProdOrderIterator.GetInstance)

    End Sub
End Class
