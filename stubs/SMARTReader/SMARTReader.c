/* Stand-in for SMARTReader.dll, the Windows device reader (not the real one): GetSmart returns,
   as a BSTR, the text of the SMART report file named by the environment variable
   SMART_REPORT_FILE (an empty report when it is unset or missing). The text is UTF-8; the BSTR
   is allocated the way Mono frees it off Windows: g_free (that is, free) of the pointer 4 bytes
   before the characters, which hold the byte length. */
#include <iconv.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>

uint16_t *GetSmart(void)
{
    char *text = NULL;
    size_t size = 0;
    const char *name = getenv("SMART_REPORT_FILE");
    FILE *file = name ? fopen(name, "rb") : NULL;
    if (file) {
        fseek(file, 0, SEEK_END);
        size = ftell(file);
        rewind(file);
        text = malloc(size + 1);
        size = fread(text, 1, size, file);
        fclose(file);
    }
    char *bstr = malloc(4 + size * 2 + 2);
    char *in = text, *out = bstr + 4;
    size_t inLeft = size, outLeft = size * 2;
    iconv_t cd = iconv_open("UTF-16LE", "UTF-8");
    iconv(cd, &in, &inLeft, &out, &outLeft);
    iconv_close(cd);
    *(uint32_t *)bstr = (uint32_t)(out - bstr - 4);
    out[0] = out[1] = 0;
    free(text);
    return (uint16_t *)(bstr + 4);
}
