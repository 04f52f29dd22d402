/* Stand-in for the H-ITT SDK's library (h-ittsdk.dll, h-ittsdk_m64.dll), which is the vendor's
   Windows DLL and can't be had here. Its packet layout is its own, not the vendor's: the clicker
   id is bytes 0-3, little-endian, and the key code is byte 4; a key code of 0 means no key. */

int telmevia_inspect(const unsigned char *bytes, int *id, int *key_code)
{
    if (bytes[4] == 0)
        return 1;
    *id = bytes[0] | bytes[1] << 8 | bytes[2] << 16 | (int)((unsigned)bytes[3] << 24);
    *key_code = bytes[4];
    return 0;
}
