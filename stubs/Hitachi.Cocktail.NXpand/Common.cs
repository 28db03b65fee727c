// Stand-in for the exceptions of the Hitachi Cocktail NXpand library (Hitachi.Cocktail.NXpand.Common).
using System;

namespace Hitachi.Cocktail.NXpand.Common
{
    public class NXIllegalArgumentException : Exception
    {
        public NXIllegalArgumentException() { }
        public NXIllegalArgumentException(string message) : base(message) { }
    }

    public class NXConfigurationException : Exception
    {
        public NXConfigurationException() { }
        public NXConfigurationException(string message) : base(message) { }
    }

    public class NXRuntimeException : Exception
    {
        public NXRuntimeException() { }
        public NXRuntimeException(string message) : base(message) { }
    }
}
