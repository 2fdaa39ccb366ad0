/*
 * Defines an assembly-level attribute that carries a version string, a revision number and an
 * updateable flag; all three are fixed by the constructor and are read-only afterwards.
 */
using System;
using System.Runtime.InteropServices;

/// <summary>
/// Can be applied only to an assembly, not to types or members.
/// </summary>
[AttributeUsage(AttributeTargets.Assembly)]
[ComVisible(false)]
public sealed class BrateNixUpdateable : Attribute
{
  #region private fields
  private String m_version;
  private bool m_isUpdateable;
  private int m_revision;
  #endregion

  public BrateNixUpdateable(String version, int revision, bool isUpdateable)
  {
    m_version = version;
    m_revision = revision;
    m_isUpdateable = isUpdateable;
  }

  #region accessors

  public String Version
  {
    get { return m_version; }
  }

  public bool IsUpdateable
  {
    get { return m_isUpdateable; }
  }

  public int Revision
  {
    get { return m_revision; }
  }
  #endregion
}
