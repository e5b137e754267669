/* Stand-in for Windows' dwmapi.dll (Desktop Window Manager), which is not to be had off
 * Windows. Only the functions that AeroForm calls are here. Composition starts off, as on a
 * machine with no compositor, unless the environment variable DWM_COMPOSITION is 1;
 * DwmEnableComposition switches it. DwmExtendFrameIntoClientArea writes what it was given to
 * stderr, since there is no frame to extend. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define S_OK 0

typedef struct { int32_t left, right, top, bottom; } MARGINS;

static int composition = -1;

static int composition_enabled(void)
{
    if (composition < 0) {
        const char *setting = getenv("DWM_COMPOSITION");
        composition = setting != NULL && strcmp(setting, "1") == 0;
    }
    return composition;
}

int32_t DwmIsCompositionEnabled(int32_t *enabled)
{
    *enabled = composition_enabled();
    return S_OK;
}

int32_t DwmEnableComposition(uint32_t action)
{
    composition = action != 0;
    return S_OK;
}

int32_t DwmExtendFrameIntoClientArea(void *hwnd, const MARGINS *margins)
{
    fprintf(stderr, "DwmExtendFrameIntoClientArea hwnd=%p left=%d right=%d top=%d bottom=%d\n",
            hwnd, margins->left, margins->right, margins->top, margins->bottom);
    return S_OK;
}
