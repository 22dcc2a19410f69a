/* Stand-in for the handheld's imager DLL (ITCImager.DLL): plain stand-in, not the maker's
 * code. For now every entry point the library declares answers success with zero outputs
 * (int: 0, BOOL: TRUE); the message calls block until the imager is closed or its thread
 * stopped, then report the end. Image, signature and document capture come later.
 * See README.md, "Stand-ins (stubs/)". */
#include <pthread.h>
#include "device.h"

static pthread_mutex_t imager_lock = PTHREAD_MUTEX_INITIALIZER;
static pthread_cond_t imager_wake = PTHREAD_COND_INITIALIZER;
static int imager_generation;

/* Returns -1 once the imager is closed or stopped after the call began. */
static int wait_for_stop(void)
{
    pthread_mutex_lock(&imager_lock);
    int generation = imager_generation;
    while (generation == imager_generation)
        pthread_cond_wait(&imager_wake, &imager_lock);
    pthread_mutex_unlock(&imager_lock);
    return -1;
}

static void stop(void)
{
    pthread_mutex_lock(&imager_lock);
    imager_generation++;
    pthread_cond_broadcast(&imager_wake);
    pthread_mutex_unlock(&imager_lock);
}

void AddCommandByte(int Scenario, unsigned char FID, unsigned char value) { }
void AddCommandInt(int Scenario, unsigned char FID, int value) { }
void AddCommandInt16(int Scenario, unsigned char FID, int value) { }
void AddCommandString(int Scenario, unsigned char FID, const char *value) { }
void BeginCommands(void) { }
void EndCommands(void) { }
void ExecuteCommands(void) { }
int GetConfigInfo(unsigned char *rgbCommandBuff, int CommandSize, unsigned char *retBuffer, int *retBufferSize) { return 1; }
int GetImageBuffer(unsigned char *pDataBuffer, int len) { return 0; }
int GetImageConditioningStatus(unsigned char *rgbCommandBuff, int CommandSize, unsigned char *retBuffer, int *retBufferSize) { return 1; }
int GetImageConfigInfo(unsigned char GID, unsigned char FID) { return 1; }
int GetPDCAttribute(int eAttribId, char *szAttribValue, int nMaxBytesInAttribValue, int *nBytesInAttribValue) { return 0; }
int GetPDCImageEvent(int pHandle, int *eAttribId, unsigned char *EventMessage, int nMaxBytesInEventMessage, int *nBytesInEventMessage) { return wait_for_stop(); }
void GetScenarioFileParameters(int scenario, char *GeneratedFilename) { }
int GetScenarioParameters(int ScenarioIndex, int *iMode, int *iBCID, int *FocusCheck, int *ImageRatio, int *AutoCorrection, int *QualitySettings, int *ProjectiveMapping, int *OutputFormat, int *OutputCompression, int *ContrastEnhancement, int *EdgeEnhancement, int *Filtering, int *BarcodeLength, int *HorizontalOffset, int *VerticalOffset, int *AreaWidth, int *AreaHeight, int *BarcodeWidth, int *BarcodeHeight, char *BarcodeMask, int LenBarcodeMask) { return 0; }
int GetTransferCompressionType(void) { return 0; }
void ITCGetAimerDuration(int *iDuration) { }
void ITCGetAimerFlashingMode(int *iMode) { }
int ITCGetIllumFlashingMode(int *iMode) { return 1; }
int ITCGetIllumLevel(int *iGoal) { return 1; }
int ITCGetImagingMode(int *iImagerMode) { return 1; }
int ITCGetLightGoal(int *iGoal) { return 1; }
int ITCGetLightMode(int *LightMode) { return 1; }
int ITCIMAGER_Close(void) { stop(); return 0; }
int ITCIMAGER_GetMessage(int pHandle, int *iMsgType, int *iMsgData1, int *iMsgData2) { return wait_for_stop(); }
int ITCIMAGER_Open(void) { return 0; }
int ITCIMAGER_StopAsync(void *aHandle, int SigCap) { stop(); return 0; }
int ITCIMAGER_WinAsyncRead2(int *instanceHandle, int PicSize, int bSigCap) { *instanceHandle = 1; return 0; }
void ITCImagerVersion(double *fVersion) { }
void ITCSetAimerDuration(int iDuration) { }
void ITCSetAimerFlashingMode(int iMode) { }
int ITCSetAimerOn(int OnOff) { return 1; }
int ITCSetIllumFlashingMode(int iMode) { return 1; }
int ITCSetIllumLevel(int iGoal) { return 1; }
int ITCSetIllumOn(int OnOff) { return 1; }
int ITCSetIllumination(int iStatus) { return 1; }
int ITCSetImagingMode(int iImagerMode) { return 1; }
int ITCSetLightGoal(int iGoal) { return 1; }
int ITCSetLightMode(int LightMode) { return 1; }
void ITCSetPresetMode(int iStatus) { }
int ITCSetPresetMode2(int iStatus) { return 1; }
void Image_Close_Only(void) { stop(); }
void RequestPicture(void *aHandle, const char *FilePath, int Res, int filetype) { }
void RequestRawPicture(void *aHandle, unsigned char *pDataBuffer, int res, int *ArraySize) { }
void SetBrightness(void *aHandle, int Value) { }
int SetConfigInfo(unsigned char *rgbCommandBuff, int CommandSize) { return 1; }
void SetDocCapRuningStatus(int DocCapStatus) { }
void SetDrawMode(int mode) { }
void SetFlipPicture(void *aHandle, int OnOff) { }
void SetHistogramCorr(void *aHandle, int OnOff) { }
void SetMirrorPicture(void *aHandle, int OnOff) { }
void SetOnScreenLogo(int mode) { }
void SetOnscreenCaption(const char *Title) { }
void SetOnscreenCaptionPos(int pos) { }
void SetOnscreenDateTime(int pos) { }
int SetOnscreenInfo(int OnOff) { return 1; }
int SetPDCAttribute(int eAttribId, char *szAttribValue) { return 0; }
void SetPicReadyEvent(int aEvnetHandle) { }
void SetScenarioCaptionPos(int scenario, int pos) { }
void SetScenarioCaptionString(int scenario, const char *caption) { }
void SetScenarioDateTimePos(int scenario, int pos) { }
void SetScenarioFilePadding(int scenario, int filePad) { }
void SetScenarioFileType(int scenario, int FileOutputFormat) { }
void SetScenarioFilename(int scenario, const char *Filename) { }
void SetScenarioImageQuality(int scenario, int ImageQuality) { }
void SetSigCapFlipPicture(int scenario, int FlipPic) { }
void SetSigCapMirrorPicture(int scenario, int MirrorPic) { }
void SetVideoRunning(int aHandle, int OnOff) { }
int StartSigCap2Thread_Dispatch(void *hWnd, int *retHandle) { *retHandle = 1; return 0; }
void StopSigCap2Thread(void) { stop(); }
void UseJPG4Transport(int Usage) { }
