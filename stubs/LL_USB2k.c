/*
 * Stand-in for LL_USB2k.DLL, the Windows driver DLL of the USB data-acquisition device, and for
 * the device itself, which can't be had here. It holds only the functions Form1 declares.
 * One device is attached when LL_USB2K_DEVICE_ID holds its ID. Input c reads c x 0.5 V plus a
 * common offset of 0.010 V; counts are 24-bit, centred on 0x800000, at 5 / 2^23 V a count.
 * Build: gcc -shared -fPIC -o LL_USB2k.DLL LL_USB2k.c
 */
#include <stdlib.h>
#include <time.h>

#pragma pack(push, 4)
typedef struct {
    unsigned char SO_bScanType;
    double SO_dblDevRate;
    int SO_iTotalPointsReadByDrvr;
    int SO_iPointsInBuffer;
    int SO_iStatus;
    int SO_iSizeVoltageArray;
    int SO_iCurHead;
    int SO_iCurTail;
    unsigned char SO_bDigitalInput;
    unsigned char SO_bChecksum;
    unsigned char SO_DeviceDisconnect;
    int SO_iScanStartTime;
    int SO_iScanEndTime;
    unsigned char SO_bScanArg;
} SCAN_OBJECT;
#pragma pack(pop)

#define BUFFER_SIZE 8192
#define OFFSET_VOLTS 0.010

static short signedOnID = -1;
static double devRate;
static unsigned char mainChan, digin;

static int scanning, scanType, pointsPerScan;
static double scanRate, scanStart;
static long pointsMade, pointsInBuffer;
static int countBuff[BUFFER_SIZE];
static unsigned char diginBuff[BUFFER_SIZE];

static double now(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec + ts.tv_nsec / 1e9;
}

static int isSignedOn(short id)
{
    return signedOnID >= 0 && id == signedOnID;
}

/* Makes every point due since the scan's start; a full buffer drops its oldest point. */
static void makePoints(void)
{
    long due = (long)((now() - scanStart) * scanRate);
    int calibrating = (scanType == 3 || scanType == 6);
    for (; pointsMade < due; pointsMade++) {
        int pos = pointsMade % pointsPerScan;
        double volts = OFFSET_VOLTS;
        if (scanType == 1 || scanType == 4)
            volts += mainChan * 0.5;
        else if (!(calibrating && pos == pointsPerScan - 1))
            volts += pos * 0.5;
        digin = (unsigned char)(pointsMade / pointsPerScan);
        countBuff[pointsMade % BUFFER_SIZE] = 0x800000 + (int)(volts * (1 << 23) / 5 + 0.5);
        diginBuff[pointsMade % BUFFER_SIZE] = digin;
        if (pointsInBuffer < BUFFER_SIZE)
            pointsInBuffer++;
    }
}

unsigned char SP_InitAllDevices(short *pusDevList, unsigned char *bDevCnt, double *dblRate, unsigned char fShowDevList)
{
    const char *attached = getenv("LL_USB2K_DEVICE_ID");
    if (attached == NULL || atoi(attached) != pusDevList[0])
        return 0;
    signedOnID = pusDevList[0];
    devRate = *dblRate;
    mainChan = 0;
    digin = 0;
    return 1;
}

unsigned char SP_SendChan(short usDeviceID, unsigned char bCurChan, unsigned char *pbDigInput)
{
    if (!isSignedOn(usDeviceID))
        return 0;
    if (scanning)
        makePoints();
    mainChan = bCurChan;
    *pbDigInput = digin;
    return 1;
}

unsigned char SP_SendRate(double *dblRate, short usDeviceID)
{
    if (!isSignedOn(usDeviceID))
        return 0;
    devRate = *dblRate;
    return 1;
}

unsigned char DLL_StartScan_DIO(short usDeviceID, SCAN_OBJECT *so, unsigned char bStartMode)
{
    if (!isSignedOn(usDeviceID) || scanning)
        return 0;
    scanType = so->SO_bScanType;
    pointsPerScan = 1;
    if (scanType == 2 || scanType == 5)
        pointsPerScan = so->SO_bScanArg;
    else if (scanType == 3 || scanType == 6)
        pointsPerScan = so->SO_bScanArg + 1;
    if (pointsPerScan > 8)
        pointsPerScan = 8;
    if (pointsPerScan < 1)
        pointsPerScan = 1;
    scanRate = so->SO_dblDevRate;
    scanStart = now();
    pointsMade = 0;
    pointsInBuffer = 0;
    scanning = 1;
    so->SO_iSizeVoltageArray = BUFFER_SIZE;
    return 1;
}

/* Moves the oldest points out, at most numPointsToRead; elements past the points held are left as they were. */
unsigned char DLL_ReadScanDataWithDigin(short usDevID, int *iDynaVoltageBuff, unsigned char *bDynaDiginBuff,
                                        unsigned char *bCurScanChan, short numPointsToRead, SCAN_OBJECT *so)
{
    int read = 0;
    if (!isSignedOn(usDevID) || !scanning)
        return 0;
    makePoints();
    for (; pointsInBuffer > 0 && read < numPointsToRead; read++, pointsInBuffer--) {
        long oldest = pointsMade - pointsInBuffer;
        iDynaVoltageBuff[read] = countBuff[oldest % BUFFER_SIZE];
        bDynaDiginBuff[read] = diginBuff[oldest % BUFFER_SIZE];
    }
    if (numPointsToRead > 0)
        *bCurScanChan = (pointsMade - pointsInBuffer) % pointsPerScan;
    so->SO_iPointsInBuffer = pointsInBuffer;
    return 1;
}

unsigned char DLL_EndScan_DIO(short uiDevId, unsigned char fEmptyBuffer, int uiTimeOut_NOT_CURRENTLY_USED,
                              unsigned char bScanPauseOrTerminate_NOT_CURRENTLY_USED)
{
    scanning = 0;
    return 1;
}
