// Stands in for the Infragistics control library (Infragistics.Shared): the shared helpers the status bar fragment names.
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.Serialization;

namespace Infragistics.Shared
{
    /// <summary>Type converter for an enum T (a parameterless form of ComponentModel's EnumConverter for attributes).</summary>
    public class EnumConverter<T> : System.ComponentModel.EnumConverter where T : struct
    {
        public EnumConverter() : base(typeof(T)) { }
    }

    /// <summary>A trace switch for the library's diagnostics, set like any TraceSwitch from the .config file.</summary>
    public class InfragisticsTraceSwitch : TraceSwitch
    {
        public InfragisticsTraceSwitch(string displayName, string description) : base(displayName, description) { }
    }
}

namespace Infragistics.Shared.Serialization
{
    /// <summary>Reads values back from the SerializationInfo of serialized library objects.</summary>
    public static class Utils
    {
        public static T GetValue<T>(SerializationInfo info, string name, T defaultValue)
        {
            foreach (SerializationEntry e in info) if (e.Name == name) return (T)Convert.ChangeType(e.Value, typeof(T));
            return defaultValue;
        }
    }
}
