''' <summary>
''' Base for recipe result presenters. Title reads and writes the title on the view, which is cast
''' to FrmRecipeResultsBase on each access. init runs the base initialisation, then gives the view a
''' new RecipeResultsCutRenderer as its cut pattern renderer. The load, save and update hooks do
''' nothing here.
''' </summary>
<CLSCompliant(True)> _
Public MustInherit Class RecipeResultsBasePresenter
    Inherits MVPPresenterBase

    Public Property Title() As String
        Get
            Return frmRecipeResultsBase().Title
        End Get
        Set(ByVal value As String)
            frmRecipeResultsBase().Title = value
        End Set
    End Property

    Protected Sub New()
        MyBase.New()
    End Sub

    Protected Overrides Sub init()
        MyBase.init()
        frmRecipeResultsBase().CutPatternRenderer(RecipeResultsCutRenderer.GetInstance())
    End Sub

    Protected Overrides Sub loadViewFromModel()

    End Sub

    Protected Overrides Sub saveToModel()
    End Sub


    Protected Overrides Sub viewUpdated()
    End Sub

    Protected Function frmRecipeResultsBase() As FrmRecipeResultsBase
        Return CType(pIMVPView, FrmRecipeResultsBase)
    End Function

End Class
