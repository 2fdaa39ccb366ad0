/*
 * Assembly-level attribute, allowed at most once per assembly, that stores the source string,
 * revision number and enabled flag passed to its constructor and exposes them as read-only
 * properties.
 */
using System;
using System.Runtime.InteropServices;

[AttributeUsage(AttributeTargets.Assembly, AllowMultiple = false, Inherited = true)]
[ComVisible(false)]
public sealed class ZalrozoDTUpdateable : Attribute
{
    private string source;
    private int revision;
    private bool isEnabled;

    public ZalrozoDTUpdateable(string source, int revision, bool isEnabled)
    {
        this.source = source;
        this.revision = revision;
        this.isEnabled = isEnabled;
    }

    public string Source
    {
        get { return this.source; }
    }

    public bool IsEnabled
    {
        get { return this.isEnabled; }
    }

    public int Revision
    {
        get { return this.revision; }
    }
}
