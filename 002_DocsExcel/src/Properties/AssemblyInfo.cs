// The tests reach the internal writers of this assembly.
[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")]
