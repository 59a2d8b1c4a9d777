/* Stands in for the Windows shell32.dll IsUserAnAdmin call (045 performance viewer, imported by ordinal
   680): the user is the machine's administrator when the process runs as root. */
#include <unistd.h>

int IsUserAnAdmin(void)
{
  return geteuid() == 0;
}
