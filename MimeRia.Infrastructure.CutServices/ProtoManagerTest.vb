' Exercises ProtoManager's SetPrototype and GetPrototype, which both take a prototype type string
' and a name. The tests expect a lookup to return a prototype carrying the requested name,
' including a name never registered in that test. Several names under several types, and a
' repeated registration, must coexist without error. An unknown type string must end in
' NullReferenceException.
Imports NUnit.Framework

<TestFixture()> Public Class ProtoManagerTest

        <Test()> Public Sub GetAProcessObject()
            Dim protoManager As ProtoManager = ProtoManager.GetInstance

            ' Assert.IsTrue(True) always passes, so this test fails only if GetInstance throws.
            Assert.IsTrue(True)

        End Sub

        <Test()> Public Sub AddAProtoType()
            Dim protoManager As ProtoManager = ProtoManager.GetInstance
            protoManager.SetPrototype(ProtoTypes.WorkProcess.ToString, "Cut")
            ' As above, this test fails only if SetPrototype throws.
            Assert.IsTrue(True)
        End Sub

        <Test()> Public Sub GetAProtoType()
            Dim protoManager As ProtoManager = ProtoManager.GetInstance
            Dim prototype As IPrototype

            protoManager.SetPrototype(ProtoTypes.WorkProcess.ToString, "Cut")
            ' Lookup uses the same type string and name as the registration, and the result must
            ' carry that name.
            prototype = protoManager.GetPrototype(ProtoTypes.WorkProcess.ToString, "Cut")

            Assert.AreEqual("Cut", prototype.Name)
        End Sub

        <Test()> Public Sub TestPrototypeReferences()
            Dim protoManager As ProtoManager = ProtoManager.GetInstance
            Dim prototype1 As IPrototype
            protoManager.SetPrototype(ProtoTypes.WorkProcess.ToString, "Cut")
            Dim prototype2 As IPrototype = protoManager.GetPrototype(ProtoTypes.WorkProcess.ToString, "Cut")
            ' The rename goes through the IPrototype returned by GetPrototype; the following
            ' lookup uses the new name.
            prototype2.Name = "NonCut"
            prototype1 = protoManager.GetPrototype(ProtoTypes.WorkProcess.ToString, "NonCut")
            Assert.AreEqual("NonCut", prototype1.Name)
        End Sub

        <Test()> Public Sub TestMultipleEntries()
            Dim protoManager As ProtoManager = ProtoManager.GetInstance
            Dim prototype As IPrototype
            ' Two names under each of two type strings; each lookup below must return the entry
            ' for its own type and name, not one from the other type.
            protoManager.SetPrototype(ProtoTypes.WorkProcess.ToString, "Cut")
            protoManager.SetPrototype(ProtoTypes.WorkProcess.ToString, "Ship")
            protoManager.SetPrototype(ProtoTypes.WorkStation.ToString, "CutStation")
            protoManager.SetPrototype(ProtoTypes.WorkStation.ToString, "ShipStation")
            prototype = protoManager.GetPrototype(ProtoTypes.WorkProcess.ToString, "Cut")
            Assert.AreEqual("Cut", prototype.Name)
            prototype = protoManager.GetPrototype(ProtoTypes.WorkStation.ToString, "ShipStation")
            Assert.AreEqual("ShipStation", prototype.Name)
        End Sub

        <Test()> Public Sub TestNonExistingEntry()
            Dim protoManager As ProtoManager = ProtoManager.GetInstance
            Dim prototype As IPrototype
            ' No Test prototype is registered in this test, yet GetPrototype must return a
            ' prototype named Test rather than Nothing.
            prototype = protoManager.GetPrototype(ProtoTypes.WorkProcess.ToString, "Test")
            Assert.AreEqual("Test", prototype.Name)
        End Sub

        <Test()> Public Sub TestBadProtoTypeException()
            Dim protoManager As ProtoManager = ProtoManager.GetInstance
            Dim prototype As IPrototype
            ' Assert.Throws wraps both lines, so the NullReferenceException may come from
            ' GetPrototype itself or from reading Name on a Nothing result.
            Assert.Throws(Of NullReferenceException)(Sub()
            prototype = protoManager.GetPrototype("Bad", "Cut")
            Assert.AreEqual("Test", prototype.Name)
            End Sub)
        End Sub

        <Test()> Public Sub TestDuplicateEntries()
            Dim protoManager As ProtoManager = ProtoManager.GetInstance
            Dim prototype As IPrototype
            ' Registering the same type and name twice must not throw, and the lookup still yields
            ' CutStation.
            protoManager.SetPrototype(ProtoTypes.WorkStation.ToString, "CutStation")
            protoManager.SetPrototype(ProtoTypes.WorkStation.ToString, "CutStation")
            prototype = protoManager.GetPrototype(ProtoTypes.WorkStation.ToString, "CutStation")
            Assert.AreEqual("CutStation", prototype.Name)
        End Sub
    End Class
