/* Stand-in for Windows' dwmapi.dll (Desktop Window Manager), which is not to be had off
 * Windows. Only the functions that AeroForm calls are here. It answers as a machine with no
 * compositor does: composition is off. */
#include <stdint.h>

#define S_OK 0

typedef struct { int32_t left, right, top, bottom; } MARGINS;

int32_t DwmIsCompositionEnabled(int32_t *enabled)
{
    *enabled = 0;
    return S_OK;
}

int32_t DwmEnableComposition(uint32_t action)
{
    return S_OK;
}

int32_t DwmExtendFrameIntoClientArea(void *hwnd, const MARGINS *margins)
{
    return S_OK;
}
