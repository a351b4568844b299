/* Stand-in for NT77.dll, the driver of the NT77 USB/parallel dongle (src/MiviTor/DogAPI.vb).
   No dongle is ever present: every call fails with a non-zero status and no key or ID is written. */
#define NT_NOT_FOUND 1
int NTFindFirst(const char *code) { return NT_NOT_FOUND; }
int NTGetHardwareID(unsigned char *id) { return NT_NOT_FOUND; }
int NTLogin(const char *password) { return NT_NOT_FOUND; }
int NTRead(int address, int length, unsigned char *buffer) { return NT_NOT_FOUND; }
int NTWrite(int address, int length, unsigned char *buffer) { return NT_NOT_FOUND; }
int NTLogout(void) { return NT_NOT_FOUND; }
