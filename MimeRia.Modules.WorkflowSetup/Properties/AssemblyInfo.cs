[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("WorkflowSetup.Tests")]
