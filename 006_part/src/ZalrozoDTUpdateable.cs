/*
 * Assembly-level attribute that carries a name, an integer version and an enabled flag, fixed by
 * the constructor and readable only through get-only properties.
 */
using System;

/// <summary>
/// AllowMultiple is left at its default of false, so an assembly can carry this attribute at most
/// once.
/// </summary>
[AttributeUsage(AttributeTargets.Assembly), System.Runtime.InteropServices.ComVisible(false)]
public sealed class ZalrozoDTUpdateable : Attribute
{
  private string name;
  private bool enabled;
  private int version;

  public ZalrozoDTUpdateable(string productName, int productVersion, bool isEnabled)
  {
    name = productName;
    version = productVersion;
    enabled = isEnabled;
  }

  public string Name
  {
    get { return name; }
  }

  public bool Enabled
  {
    get { return enabled; }
  }

  public int Version
  {
    get { return version; }
  }
}
