// DesktopTweaks.cs opens with "using INT;". No type the built code uses comes from that namespace
// (the other files that import INT are repeats left out of the build), so it is declared here empty.
namespace INT
{
}
