/* Stand-in for MOTE_ASW.dll, the maker's evaluation DLL for device types 2 and 3 (Windows only):
 * version, index (AddXmlIndex), Excel export, month and load profile reports. Mapped by the
 * dllmap in MoTe.exe.config. */
#include "auftrag.h"

#define CAP 2048

void AswVersion(char *sb) { strcpy(sb, "MOTE_ASW V1.80"); }
void AddXmlIndex(char *sb) { laufen(sb, CAP, index_add, 1); }
void AswExcel(char *sb) { laufen(sb, CAP, export_excel, 0); }
void AswMonat(char *sb) { laufen(sb, CAP, bericht, 1); }
void AswLast(char *sb) { laufen(sb, CAP, bericht, 0); }
