/*
 * Stand-in for the Windows BSTR calls of OleAut32.dll (not on Linux) that frmMT1070 and
 * stubs/pcardrw32.c use. MT1070.exe.config maps OleAut32.dll to libwinapi.so.
 * A BSTR here is laid out as on Windows: a 4-byte byte length, the bytes, two NULs;
 * the pointer handed out points at the first byte.
 */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

char *SysAllocStringByteLen(const char *sz, unsigned int len)
{
    uint32_t *p = malloc(sizeof(uint32_t) + len + 2);
    char *s;

    if (p == NULL)
        return NULL;
    *p = len;
    s = (char *)(p + 1);
    if (sz != NULL)
        memcpy(s, sz, len);
    else
        memset(s, 0, len);
    s[len] = s[len + 1] = 0;
    return s;
}

unsigned int SysStringByteLen(const char *bstr)
{
    return bstr == NULL ? 0 : ((const uint32_t *)bstr)[-1];
}

int SysFreeString(char *bstr)
{
    if (bstr != NULL)
        free((uint32_t *)bstr - 1);
    return 0;
}
