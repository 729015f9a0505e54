/* Stand-in for the Windows shell's shell32.dll: there is no shell here to notify of changed file
   associations, so SHChangeNotify returns without doing anything. */
#include <stdint.h>

void SHChangeNotify(uint32_t wEventId, uint32_t uFlags, void *dwItem1, void *dwItem2)
{
}
