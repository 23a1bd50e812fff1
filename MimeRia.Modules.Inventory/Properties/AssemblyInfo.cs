[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Inventory.Tests")]
