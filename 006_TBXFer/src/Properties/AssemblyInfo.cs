using System.Runtime.CompilerServices;

[assembly: InternalsVisibleTo("StandIn")]
[assembly: InternalsVisibleTo("Tests.CSharp")]
