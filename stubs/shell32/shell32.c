/* Stand-in for the Windows shell's shell32.dll, which Mono cannot load: the program tells the shell
   that files or settings changed (SHChangeNotify); there is no Windows shell here to tell, so the
   call returns having done nothing. Mapped in by App.config's dllmap. */
void SHChangeNotify(unsigned int eventId, unsigned int flags, const void *item1, const void *item2)
{
    (void)eventId; (void)flags; (void)item1; (void)item2;
}
