// Stand-in for Infragistics.Shared.ResourceCustomizer (Infragistics4.Shared.v19.2): holds the
// strings an application puts in place of an assembly's own resource strings.
using System.Collections.Generic;

namespace Infragistics.Shared
{
    public class ResourceCustomizer
    {
        private readonly Dictionary<string, string> customized = new Dictionary<string, string>();

        public void SetCustomizedString(string name, string value)
        {
            if (value == null) customized.Remove(name); else customized[name] = value;
        }


    }
}
