/*
 * Stand-in for Windows CE's Coredll.dll, holding only SystemParametersInfo, so that
 * PlatformDetector.CheckWinCEPlatform() runs off the device. Built into libCoredll.so,
 * which Mono loads for Lib "Coredll.dll". The platform type of the device it stands in
 * for is read from the environment variable COREDLL_PLATFORM_TYPE (unset: empty).
 */
#include <stdio.h>
#include <stdlib.h>

#define SPI_GETPLATFORMTYPE 257

int SystemParametersInfo(unsigned int uiAction, unsigned int uiParam, char *pvParam, unsigned int fWinIni)
{
    const char *platformType = getenv("COREDLL_PLATFORM_TYPE");

    if (uiAction != SPI_GETPLATFORMTYPE)
        return 0;
    snprintf(pvParam, uiParam, "%s", platformType ? platformType : "");
    return 1;
}
