/* Stand-in for my3l_ex.dll, the library of the protection key (a USB dongle) that SoftKey calls
   through DllImport. The device can't be had here: every call answers that no key is present,
   so the licence check stays in force. Native code (C), since DllImport needs a native library. */
#define NO_KEY (-1)
int FindPort(int pos, unsigned char *outPath) { return NO_KEY; }
int FindPort_3(const char *f, int pos, unsigned char *outPath) { return NO_KEY; }
int FindPort_4(const char *f, int pos, const char *h, const char *l, unsigned char *outPath) { return NO_KEY; }
int Cal_2(const char *f, int s, int n, unsigned char *a, unsigned char *b, unsigned char *c, unsigned char *d, const char *k, int cy) { return NO_KEY; }
int GetIDVersionEx(int *id, int *version, const char *k) { return NO_KEY; }
int GetVersion_2(int *v, const char *k) { return NO_KEY; }
int YReadEx(int address, unsigned char *outData, const char *k) { return NO_KEY; }
int YWriteEx(unsigned char inData, int address, const char *k) { return NO_KEY; }
int ReadString(char *outString, int address, int len, const char *k) { return NO_KEY; }
int WriteString(const char *inString, int address, const char *k) { return NO_KEY; }
int E_Dec_6(const char *h, const char *l, unsigned char *a, unsigned char *o, const char *k) { return NO_KEY; }
int CalculateEx_2(unsigned char *a, unsigned char *b, unsigned char *c, unsigned char *d, unsigned char *e, const char *k, int n, int cy) { return NO_KEY; }
