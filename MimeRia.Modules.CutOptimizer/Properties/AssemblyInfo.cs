[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("CutOptimizer.Tests")]
