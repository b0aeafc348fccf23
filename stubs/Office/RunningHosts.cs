// Stand-in for the running-object table behind Visual Basic's GetObject(, "Excel.Application"):
// this runtime's GetObject cannot reach a running host. A host stand-in registers itself here when
// it starts; this module sits in the global namespace, so the parts' unqualified GetObject calls
// find it before Microsoft.VisualBasic's, and hand anything else on to that one.
using System;
using System.Collections.Generic;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

[StandardModule]
public static class RunningHosts
{
    static readonly Dictionary<string, object> running = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);

    /// <summary>Makes the host the running instance of its class (as Excel.Application).</summary>
    public static void Register(string Class, object host)
    {
        running[Class] = host;
    }

    public static object GetObject(string PathName = null, string Class = null)
    {
        object host;
        if (string.IsNullOrEmpty(PathName) && Class != null && running.TryGetValue(Class, out host))
            return host;
        return Interaction.GetObject(PathName, Class);
    }
}
