/* Stand-in for Windows' kernel32, user32 and gdi32, which can't be had here; built into
   libkernel32.so, libuser32.so and libgdi32.so. A module is an uncompressed tar archive holding
   one <ID>.bmp per bitmap. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

int GdipCreateBitmapFromFile(const unsigned short *filename, void **bitmap);
int GdipDisposeImage(void *image);

/* The handle of a module is its file name. */
void *LoadLibrary(const char *name)
{
    FILE *f = fopen(name, "rb");
    if (!f)
        return NULL;
    fclose(f);
    return strdup(name);
}

void *FreeLibrary(void *module)
{
    free(module);
    return (void *)1;
}

/* A libgdiplus bitmap made from member <ID>.bmp of the module, or NULL when it has none. */
void *LoadBitmap(const char *module, int id)
{
    char want[100], head[512], name[] = "/tmp/LoadBitmapXXXXXX";
    unsigned short wide[sizeof name];
    void *bitmap = NULL;
    FILE *f = fopen(module, "rb");
    if (!f)
        return NULL;
    snprintf(want, sizeof want, "%d.bmp", id);
    while (fread(head, 1, 512, f) == 512 && head[0]) {
        long size = strtol(head + 124, NULL, 8);
        if (strncmp(head, want, 100) == 0) {
            char *data = malloc(size);
            FILE *out = fdopen(mkstemp(name), "wb");
            fwrite(data, 1, fread(data, 1, size, f), out);
            fclose(out);
            free(data);
            for (size_t i = 0; i < sizeof name; i++)
                wide[i] = name[i];
            GdipCreateBitmapFromFile(wide, &bitmap);
            unlink(name);
            break;
        }
        fseek(f, (size + 511) / 512 * 512, SEEK_CUR);
    }
    fclose(f);
    return bitmap;
}

/* Frees a bitmap from LoadBitmap. */
int DeleteObject(void *bitmap)
{
    return GdipDisposeImage(bitmap) == 0;
}
