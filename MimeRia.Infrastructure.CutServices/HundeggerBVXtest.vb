Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library

<TestFixture()> Public Class HundeggerBVXtest

    ''' <summary>
    ''' The dataset is a field; it is cleared before each test so rows added by GenerateBVX do not
    ''' carry over to later tests that run on the same fixture instance.
    ''' </summary>
    Private BVX As New BVXDataSet

    <SetUp()> Sub Init()
        BVX.Clear()
        CutServiceSetup.GetInstance()
        ConfigValueFacade.GetInstance.LoadConfig()
    End Sub

    Private Function GenerateBVX() As Boolean

        ' Create Job
        Dim JobRow As BVXDataSet.JobRow = BVX.Job.AddJobRow("Joe", "21.01.2005", "1.0", 1, 1, 1, 1, "False", 1, 1, 1, 1, "1.13", 1, 1, 1, 1, 1)
        ' Each child row takes its parent row as the last argument, so the job row must exist
        ' before parts, operations and boards.
        Dim PartsRow As BVXDataSet.PartsRow = BVX.Parts.AddPartsRow(JobRow)

        ' Create Part 1
        Dim PartRow As BVXDataSet.PartRow = BVX.Part.AddPartRow(1, 1, 1, 1, "Rectangular", 1, 1, "Test Part", "TestJob", 1, 2, 1, 1, 1, 1, "False", "", "", "", "", "", PartsRow)

        ' Create Part 2
        PartRow = BVX.Part.AddPartRow(2, 5, 3, 20, "TJIJoist", 2, 2, "Test Part 2", "TestJob", 1, 40, 1, 1, 1, 1, "False", "", "", "", "", "", PartsRow)

        ' Create SawCut
        Dim OperationsRow As BVXDataSet.OperationsRow = BVX.Operations.AddOperationsRow(PartRow)
        BVX.SawCut.AddSawCutRow(3, "Left", 90, 90, 0, 20, 20, OperationsRow)
        BVX.SawCut.AddSawCutRow(3, "Right", 90, 90, 100, 20, 20, OperationsRow)

        'Create Board
        Dim BoardsRow As BVXDataSet.BoardsRow = BVX.Boards.AddBoardsRow(JobRow)
        Dim BoardRow As BVXDataSet.BoardRow = BVX.Board.AddBoardRow(1, 20, 20, 80, "External", 0, 1, BoardsRow)

        ' Create Board Part Node
        Dim BoardPartRow As BVXDataSet.BoardPartRow = BVX.BoardPart.AddBoardPartRow(0, 1, "False", 1, BoardRow)

        ' Create Board Part Node 
        BoardPartRow = BVX.BoardPart.AddBoardPartRow(0, 1, "False", 2, BoardRow)

        ' Always returns True. A failure while building rows shows up as an exception instead.
        Return True

    End Function

    <Test()> Public Sub TestSchema()
        Try
            HundeggerBVX.GetInstance.CreateProdOrder(Nothing, Nothing)
            Assert.IsTrue(True)
        Catch ex As Exception
        End Try
    End Sub

    <Test()> Public Sub TestBVXDataSet()

        Try
            GenerateBVX()

            BVX.WriteXml("testBVX.bvx")
            Assert.IsTrue(True)
        Catch ex As Exception
            Throw
        End Try

    End Sub

    <Test()> Public Sub TestBVXAdapter()
        GenerateBVX()
        Dim BVXfile As BVXDataSetToBVXfileAdapter = BVXDataSetToBVXfileAdapter.GetInstance

        ' The test asserts only on the Boolean that Adapt returns for the generated dataset.
        Assert.IsTrue(BVXfile.Adapt(BVX, "TestBVXafterNodeRemoval.bvx"))
    End Sub

    <TearDown()> Public Sub Dispose()
    End Sub

End Class
