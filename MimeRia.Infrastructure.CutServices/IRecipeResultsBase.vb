' View that accepts renderers for cut patterns and for statistics and renders each. Cut patterns
' can be rendered from an untyped object passed ByRef or with no argument, and statistics only
' from an object.
Imports MimeRia.Infrastructure.JalriTo

Public Interface IRecipeResultsBase
    Inherits IMVPView

    Function CutPatternRenderer(ByVal thisRenderer As IRenderer) As IRenderer
    Function StatsRenderer(ByVal thisRenderer As IRenderer) As IRenderer

    Sub RenderCutPatterns(ByRef objectToRender As Object)
    Sub RenderCutPatterns()
    Sub RenderStats(ByRef objectToRender As Object)

End Interface
