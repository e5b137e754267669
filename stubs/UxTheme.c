/* Stand-in for the one function of Windows' UxTheme.dll that AeroForm.DrawTextGlow calls. There
 * is no theme engine to draw glowing text with: it reports success (S_OK). */
#include <stdint.h>

int32_t DrawThemeTextEx(void *theme, void *hdc, int32_t part, int32_t state, const uint16_t *text,
                        int32_t length, int32_t flags, void *rect, const void *options)
{
    return 0;
}
