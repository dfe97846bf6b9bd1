/* Stands in for the Windows shell's shell32.dll: SHChangeNotify, which ChangeIcon calls to make the
   shell re-read folder icons. Built as libshell32.so beside ChangeIcon.exe, where Mono finds it for
   Declare ... Lib "shell32.dll". This machine has no Windows shell and no icon cache to tell, so the
   call returns having nothing to notify. */
void SHChangeNotify(int wEventId, unsigned int uFlags, const void *dwItem1, const void *dwItem2)
{
}
