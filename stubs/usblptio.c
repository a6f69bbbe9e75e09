/* Stand-in for usblptio.dll, the Windows driver of the USB interface board: no board or chip behind it. */
#include <stdio.h>
typedef unsigned char u8;
static int opened;
static u8 regs[256][256], volt;
#define SHUT if (!opened) return 132

u8 DllUSBDeviceDetect(u8 Config) { opened = 1; return 1; }
u8 DllUSBCloseDevice(void) { opened = 0; return 1; }
u8 DllWriteToDevice(int wPort, u8 uAddr, u8 uData, u8 uInterface, u8 Id) { SHUT; regs[Id][uAddr] = uData; return 1; }
u8 DllReadFromDevice(int wPort, u8 uAddr, u8 *uData, u8 uInterface, u8 Id) { SHUT; *uData = regs[Id][uAddr]; return 1; }
u8 DllUSBSendCmd_SetRegVoltage(u8 v) { SHUT; volt = v; return 1; }
u8 DllUSBSendCmd_GetRegVoltage(u8 v) { SHUT; return volt; }

static u8 port(const char *name, u8 data) { SHUT; fprintf(stderr, "usblptio: port %s = 0x%02X\n", name, data); return 1; }
u8 DllUSBSendCmd_WriteToPortA(u8 d) { return port("A", d); }
u8 DllUSBSendCmd_WriteToPortB(u8 d) { return port("B", d); }
u8 DllUSBSendCmd_WriteToPortBconfig(u8 d) { return port("B config", d); }
