' Checks that the reconciler factory can build a collision reconciler from a comma-separated list
' of reconciler names, with an empty and a non-empty second string argument. Configuration is
' loaded before each test, and each test passes whenever Build returns without throwing.
Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface.BusinessEntities

<TestFixture()> Public Class ReconcilerFactoryTest

    Public Sub New()
        MyBase.New()
    End Sub

    <SetUp()> Public Sub Init()
        Dim lConfigVal As ConfigValueFacade = ConfigValueFacade.GetInstance
        lConfigVal.LoadConfig()
    End Sub

    <Test()> Public Sub GetFactory()
        ' The ConfigValue entity only carries the name list passed to Build.
        Dim lConfigValueEntity As ConfigValue = ConfigValue.GetInstance
        Dim lReconcilerFactory As ReconcilerFactory = CutServices.ReconcilerFactory.GetInstance
        lConfigValueEntity.Value = "Move,Truncate,AltLabel" 'MagicList_OptiFab used to provide this value
        Dim lCollisionReconciler As ICollisionReconciler = lReconcilerFactory.Build(lConfigValueEntity.Value, "")
        Assert.IsTrue(True)
    End Sub

    <Test()> Public Sub GetFactoryWithAltLabel()

        Dim lConfigValueEntity As ConfigValue = ConfigValue.GetInstance
        Dim lReconcilerFactory As ReconcilerFactory = CutServices.ReconcilerFactory.GetInstance
        lConfigValueEntity.Value = "Move,Truncate,AltLabel" 'MagicList_OptiFab used to provide this value
        ' Same list as in GetFactory, but with a non-empty second argument.
        Dim lCollisionReconciler As ICollisionReconciler = lReconcilerFactory.Build(lConfigValueEntity.Value, "test")
        Assert.IsTrue(True)
    End Sub
End Class
