/* Stand-in for the handheld's imager DLL (ITCImager.DLL): plain stand-in, not the maker's code.
 * One client at a time opens it (a second open is refused as busy). Settings are remembered for
 * their getters; setting blocks (group, function, data) are kept whole and read back whole.
 * The pictures a device would take are the bytes of the image file named by ITC_IMAGER_IMAGE,
 * as they are: preview frames while video runs, snapshots, raw pictures, signature and document
 * captures. Device paths (\dir\name) map into the folder ITC_DEVICE_ROOT. Each line of the file
 * or FIFO named by ITC_IMAGER_TRIGGER is one pull of the trigger, read while the imager is open:
 * a signature capture of the scenario the line names (1-4, enabled ones only), or a document
 * capture while document capture is enabled; "direction N" and "guidance N" instead deliver
 * signature capture's direction (movement N) and document capture's guidance (code N).
 * See README.md, "Stand-ins (stubs/)". */
#include <fcntl.h>
#include <pthread.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <time.h>
#include <unistd.h>
#include "device.h"

#define E_ACCESSDENIED ((int)0x80070005)
#define ONLY_ONE_SIGCAP_CLIENT_ALLOWED (-15)
#define VIDEO_HANDLE 1
#define SIGCAP_HANDLE 2
#define MSG_IMAGE_READY 0x401
#define SIGCAP_EVENT_TOGGLE 1
#define SIGCAP_EVENT_DIRECTION 2
#define DOCCAP_DOCUMENT_CAPTURE 5
#define DOCCAP_IMAGE_ISCP_EVENT 6
#define IMAGER_VERSION 4.0            /* the library switches image conditioning on above 3.9 */
#define CONDITIONING_MAJOR 1          /* image conditioning version 1.1 */
#define CONDITIONING_MINOR 1
#define MAX_BLOCKS 32
#define MAX_BLOCK 64
#define SCENARIOS 4
#define SCENARIO_FIDS 21
#define PDC_ATTRIBUTES 12

static pthread_mutex_t imager_lock = PTHREAD_MUTEX_INITIALIZER;
static int opened, session, streaming, video, sigcap, jpg_transport, trigger_fd = -1;
static unsigned char *frame;
static int frame_len;
static unsigned char blocks[MAX_BLOCKS][MAX_BLOCK];
static int block_size[MAX_BLOCKS], block_count;
static int light_mode, imaging_mode = 1, light_goal, illum_level, illum_flashing, aimer_flashing, aimer_duration, preset;
static int scenario_values[SCENARIOS][SCENARIO_FIDS], scenario_type[SCENARIOS], scenario_padding[SCENARIOS], scenario_counter[SCENARIOS];
static char scenario_mask[SCENARIOS][32], scenario_name[SCENARIOS][128], scenario_file[SCENARIOS][128];
static char pdc_attribute[PDC_ATTRIBUTES][256];

#define LOCKED(statement) do { pthread_mutex_lock(&imager_lock); statement; pthread_mutex_unlock(&imager_lock); } while (0)

/* The user's image (ITC_IMAGER_IMAGE) in a new buffer, or NULL when there is none. */
static unsigned char *read_image(int *len)
{
    const char *name = getenv("ITC_IMAGER_IMAGE");
    FILE *f = name && *name ? fopen(name, "rb") : NULL;
    unsigned char *data;
    long size;
    *len = 0;
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    size = ftell(f);
    rewind(f);
    data = malloc(size > 0 ? size : 1);
    *len = (int)fread(data, 1, size, f);
    fclose(f);
    return data;
}

/* Writes the user's image at a device path; host, the file's path here. 1 when written. */
static int write_image(const char *device_path, char *host, int hostlen)
{
    const char *root = getenv("ITC_DEVICE_ROOT");
    unsigned char *data;
    FILE *f;
    int len, written;
    snprintf(host, hostlen, "%s%s%s", root ? root : "", *device_path == '\\' ? "" : "/", device_path);
    for (char *p = host; *p; p++)
        if (*p == '\\')
            *p = '/';
    for (char *p = strchr(host + 1, '/'); p; p = strchr(p + 1, '/')) {
        *p = 0;
        mkdir(host, 0777);
        *p = '/';
    }
    data = read_image(&len);
    f = data ? fopen(host, "wb") : NULL;
    written = f && fwrite(data, 1, len, f) == (size_t)len;
    if (f)
        fclose(f);
    free(data);
    return written;
}

/* The next pull of the trigger, a line of ITC_IMAGER_TRIGGER, into line; 0 when none is waiting. */
static int next_trigger(char *line, int max)
{
    const char *name = getenv("ITC_IMAGER_TRIGGER");
    int n = 0, pulled = 0;
    char c;
    if (trigger_fd < 0 && name && *name)
        trigger_fd = open(name, O_RDONLY | O_NONBLOCK);
    while (trigger_fd >= 0 && read(trigger_fd, &c, 1) == 1 && (pulled = 1) && c != '\n')
        if (n + 1 < max)
            line[n++] = c;
    line[n] = 0;
    return pulled;
}

static int find_block(const unsigned char *cmd, int add)
{
    for (int i = 0; i < block_count; i++)
        if (blocks[i][0] == cmd[0] && blocks[i][1] == cmd[1])
            return i;
    if (!add || block_count == MAX_BLOCKS)
        return -1;
    blocks[block_count][0] = cmd[0];
    blocks[block_count][1] = cmd[1];
    return block_count++;
}

static int set_block(const unsigned char *cmd, int size)
{
    int i = size >= 2 && size <= MAX_BLOCK ? find_block(cmd, 1) : -1;
    if (i >= 0) {
        memcpy(blocks[i], cmd, size);
        block_size[i] = size;
    }
    return i >= 0;
}

static int block_value(unsigned char group, unsigned char function)
{
    unsigned char cmd[2] = { group, function };
    int i = find_block(cmd, 0);
    return i >= 0 && block_size[i] > 2 ? blocks[i][2] : 0;
}

/* The file a scenario's capture is written to: its name, padding and file type. */
static int capture_scenario(int s)
{
    char device_path[200];
    int n = snprintf(device_path, sizeof device_path, "%s", scenario_name[s][0] ? scenario_name[s] : "\\SigCap");
    time_t now = time(NULL);
    if (scenario_padding[s] == 1)
        n += snprintf(device_path + n, sizeof device_path - n, "%d", ++scenario_counter[s]);
    else if (scenario_padding[s] == 2)
        n += (int)strftime(device_path + n, sizeof device_path - n, "%Y%m%d%H%M%S", localtime(&now));
    snprintf(device_path + n, sizeof device_path - n, "%s", scenario_type[s] ? ".jpg" : ".bmp");
    return write_image(device_path, scenario_file[s], sizeof scenario_file[s]);
}

int ITCIMAGER_Open(void)
{
    int result = 0;
    LOCKED(if (opened) result = E_ACCESSDENIED; else { opened = 1; session++; });
    return result;
}

int ITCIMAGER_Close(void)
{
    LOCKED(opened = streaming = video = sigcap = 0; session++;
           if (trigger_fd >= 0) close(trigger_fd); trigger_fd = -1);
    return 0;
}

void Image_Close_Only(void) { ITCIMAGER_Close(); }
void ITCImagerVersion(double *fVersion) { *fVersion = IMAGER_VERSION; }
/* The video does not start (result -1) while ITC_IMAGER_VIDEO_FAILS is set. */
int ITCIMAGER_WinAsyncRead2(int *instanceHandle, int PicSize, int bSigCap) { if (getenv("ITC_IMAGER_VIDEO_FAILS")) return -1; LOCKED(streaming = 1); *instanceHandle = VIDEO_HANDLE; return 0; }
int ITCIMAGER_StopAsync(void *aHandle, int SigCap) { LOCKED(streaming = video = 0); return 0; }
void SetVideoRunning(int aHandle, int OnOff) { LOCKED(video = OnOff); }
void UseJPG4Transport(int Usage) { jpg_transport = Usage; }
int GetTransferCompressionType(void) { return jpg_transport ? 1 : 2; }   /* 1 JPEG, 2 TIFF */

int StartSigCap2Thread_Dispatch(void *hWnd, int *retHandle)
{
    int result = 0;
    LOCKED(if (sigcap) result = ONLY_ONE_SIGCAP_CLIENT_ALLOWED; else sigcap = 1);
    *retHandle = SIGCAP_HANDLE;
    return result;
}

void StopSigCap2Thread(void) { LOCKED(sigcap = 0); }

/* Blocks until a message: picture ready (video handle, while video runs) or a signature capture or
 * direction (signature capture handle, on a trigger pull); -1 once the session or its thread has ended. */
int ITCIMAGER_GetMessage(int pHandle, int *iMsgType, int *iMsgData1, int *iMsgData2)
{
    int mine = session;
    char line[32];
    for (;;) {
        int result = 1;
        usleep(100000);
        pthread_mutex_lock(&imager_lock);
        if (session != mine || !(pHandle == VIDEO_HANDLE ? streaming : sigcap)) {
            result = -1;
        } else if (pHandle == VIDEO_HANDLE && video) {
            free(frame);
            frame = read_image(&frame_len);
            if (frame) {
                *iMsgType = MSG_IMAGE_READY;
                *iMsgData1 = 0;
                *iMsgData2 = frame_len;
                result = 0;
            }
        } else if (pHandle == SIGCAP_HANDLE) {
            int any = 0;
            for (int s = 0; s < SCENARIOS; s++)
                any |= scenario_values[s][1];
            if (any && next_trigger(line, sizeof line)) {
                int s = atoi(line) - 1, direction = strncmp(line, "direction ", 10) == 0;
                if (direction || (s >= 0 && s < SCENARIOS && scenario_values[s][1] && capture_scenario(s))) {
                    *iMsgType = direction ? SIGCAP_EVENT_DIRECTION : SIGCAP_EVENT_TOGGLE;
                    *iMsgData1 = 0;
                    *iMsgData2 = direction ? atoi(line + 10) : s;
                    result = 0;
                }
            }
        }
        pthread_mutex_unlock(&imager_lock);
        if (result <= 0)
            return result;
    }
}

int GetImageBuffer(unsigned char *pDataBuffer, int len)
{
    LOCKED(len = len < frame_len ? len : frame_len; memcpy(pDataBuffer, frame, len));
    return len;
}

void SetPicReadyEvent(int aEvnetHandle) { }

void RequestPicture(void *aHandle, const char *FilePath, int Res, int filetype)
{
    char host[1024];
    write_image(FilePath, host, sizeof host);
}

void RequestRawPicture(void *aHandle, unsigned char *pDataBuffer, int res, int *ArraySize)
{
    int len;
    unsigned char *data = read_image(&len);
    if (len > *ArraySize)
        len = *ArraySize;
    if (data)
        memcpy(pDataBuffer, data, len);
    *ArraySize = len;
    free(data);
}

int SetConfigInfo(unsigned char *rgbCommandBuff, int CommandSize)
{
    int result;
    LOCKED(result = set_block(rgbCommandBuff, CommandSize));
    return result;
}

/* The block last set for the command's group and function; the command alone when none was. */
int GetConfigInfo(unsigned char *rgbCommandBuff, int CommandSize, unsigned char *retBuffer, int *retBufferSize)
{
    LOCKED(int i = find_block(rgbCommandBuff, 0);
           *retBufferSize = i >= 0 ? block_size[i] : 2;
           memcpy(retBuffer, i >= 0 ? blocks[i] : rgbCommandBuff, *retBufferSize));
    return 1;
}

/* Status reads: 0x20 0x80 the image conditioning version, 0x40 0x50 the preset. */
int GetImageConditioningStatus(unsigned char *rgbCommandBuff, int CommandSize, unsigned char *retBuffer, int *retBufferSize)
{
    memcpy(retBuffer, rgbCommandBuff, 2);
    if (rgbCommandBuff[0] == 0x20 && rgbCommandBuff[1] == 0x80) {
        retBuffer[2] = CONDITIONING_MAJOR;
        retBuffer[3] = CONDITIONING_MINOR;
        *retBufferSize = 4;
    } else if (rgbCommandBuff[0] == 0x40 && rgbCommandBuff[1] == 0x50) {
        retBuffer[2] = (unsigned char)preset;
        *retBufferSize = 3;
    } else {
        return 0;
    }
    return 1;
}

int GetImageConfigInfo(unsigned char GID, unsigned char FID) { return 1; }   /* signature and document capture are supported */

int ITCSetLightMode(int LightMode) { light_mode = LightMode; return 1; }
int ITCGetLightMode(int *LightMode) { *LightMode = light_mode; return 1; }
int ITCSetImagingMode(int iImagerMode) { imaging_mode = iImagerMode; return 1; }
int ITCGetImagingMode(int *iImagerMode) { *iImagerMode = imaging_mode; return 1; }
int ITCSetLightGoal(int iGoal) { light_goal = iGoal; return 1; }
int ITCGetLightGoal(int *iGoal) { *iGoal = light_goal; return 1; }
int ITCSetIllumLevel(int iGoal) { illum_level = iGoal; return 1; }
int ITCGetIllumLevel(int *iGoal) { *iGoal = illum_level; return 1; }
/* The flashing modes are 0 (always on) and 1 (auto); other values are refused. */
int ITCSetIllumFlashingMode(int iMode) { if (iMode < 0 || iMode > 1) return 0; illum_flashing = iMode; return 1; }
int ITCGetIllumFlashingMode(int *iMode) { *iMode = illum_flashing; return 1; }
void ITCSetAimerFlashingMode(int iMode) { aimer_flashing = iMode; }
void ITCGetAimerFlashingMode(int *iMode) { *iMode = aimer_flashing; }
void ITCSetAimerDuration(int iDuration) { aimer_duration = iDuration; }
void ITCGetAimerDuration(int *iDuration) { *iDuration = aimer_duration; }
int ITCSetAimerOn(int OnOff) { return 1; }
int ITCSetIllumOn(int OnOff) { return 1; }
int ITCSetIllumination(int iStatus)
{
    unsigned char cmd[3] = { 0x7B, 0x43, (unsigned char)iStatus };   /* read back by GetConfigInfo 0x7B 0x43 */
    return SetConfigInfo(cmd, 3);
}
void ITCSetPresetMode(int iStatus) { preset = iStatus; }
int ITCSetPresetMode2(int iStatus) { preset = iStatus; return 1; }

/* Picture settings the library keeps itself: nothing reads them back. */
void SetBrightness(void *aHandle, int Value) { }
void SetDrawMode(int mode) { }
void SetFlipPicture(void *aHandle, int OnOff) { }
void SetHistogramCorr(void *aHandle, int OnOff) { }
void SetMirrorPicture(void *aHandle, int OnOff) { }
void SetOnScreenLogo(int mode) { }
void SetOnscreenCaption(const char *Title) { }
void SetOnscreenCaptionPos(int pos) { }
void SetOnscreenDateTime(int pos) { }
int SetOnscreenInfo(int OnOff) { return 1; }

/* Signature capture scenarios: commands take effect as they are added, by function id. */
static void scenario_command(int s, unsigned char fid, int value)
{
    if (s >= 0 && s < SCENARIOS && fid < SCENARIO_FIDS)
        LOCKED(scenario_values[s][fid] = value);
}

void BeginCommands(void) { }
void EndCommands(void) { }
void ExecuteCommands(void) { }
void AddCommandByte(int Scenario, unsigned char FID, unsigned char value) { scenario_command(Scenario, FID, value); }
void AddCommandInt(int Scenario, unsigned char FID, int value) { scenario_command(Scenario, FID, value); }
void AddCommandInt16(int Scenario, unsigned char FID, int value) { scenario_command(Scenario, FID, (short)value); }
void AddCommandString(int Scenario, unsigned char FID, const char *value)
{
    if (Scenario >= 0 && Scenario < SCENARIOS)
        snprintf(scenario_mask[Scenario], sizeof scenario_mask[Scenario], "%s", value);
}

int GetScenarioParameters(int ScenarioIndex, int *iMode, int *iBCID, int *FocusCheck, int *ImageRatio, int *AutoCorrection,
                          int *QualitySettings, int *ProjectiveMapping, int *OutputFormat, int *OutputCompression,
                          int *ContrastEnhancement, int *EdgeEnhancement, int *Filtering, int *BarcodeLength,
                          int *HorizontalOffset, int *VerticalOffset, int *AreaWidth, int *AreaHeight, int *BarcodeWidth,
                          int *BarcodeHeight, char *BarcodeMask, int LenBarcodeMask)
{
    int *v;
    if (ScenarioIndex < 0 || ScenarioIndex >= SCENARIOS)
        return 0;
    v = scenario_values[ScenarioIndex];
    *iMode = v[1]; *iBCID = v[2]; *BarcodeLength = v[3]; *BarcodeWidth = v[5]; *BarcodeHeight = v[6];
    *HorizontalOffset = v[7]; *VerticalOffset = v[8]; *AreaWidth = v[9]; *AreaHeight = v[10]; *AutoCorrection = v[11];
    *FocusCheck = v[12]; *ImageRatio = v[13]; *ProjectiveMapping = v[14]; *OutputFormat = v[15];
    *OutputCompression = v[16]; *QualitySettings = v[17]; *ContrastEnhancement = v[18]; *EdgeEnhancement = v[19];
    *Filtering = v[20];
    snprintf(BarcodeMask, LenBarcodeMask, "%s", scenario_mask[ScenarioIndex]);
    return 1;
}

void SetScenarioFilename(int scenario, const char *Filename) { if (scenario >= 0 && scenario < SCENARIOS) snprintf(scenario_name[scenario], sizeof scenario_name[scenario], "%s", Filename); }
void SetScenarioFileType(int scenario, int FileOutputFormat) { if (scenario >= 0 && scenario < SCENARIOS) scenario_type[scenario] = FileOutputFormat; }
void SetScenarioFilePadding(int scenario, int filePad) { if (scenario >= 0 && scenario < SCENARIOS) scenario_padding[scenario] = filePad; }
void SetScenarioCaptionPos(int scenario, int pos) { }
void SetScenarioCaptionString(int scenario, const char *caption) { }
void SetScenarioDateTimePos(int scenario, int pos) { }
void SetScenarioImageQuality(int scenario, int ImageQuality) { }
void SetSigCapFlipPicture(int scenario, int FlipPic) { }
void SetSigCapMirrorPicture(int scenario, int MirrorPic) { }

/* The file the scenario's last capture was written to (this machine's path). */
void GetScenarioFileParameters(int scenario, char *GeneratedFilename)
{
    if (scenario >= 0 && scenario < SCENARIOS)
        LOCKED(snprintf(GeneratedFilename, 128, "%s", scenario_file[scenario]));
}

/* Document capture attributes: 1 folder, 2 file name, 5 memory limit, 8 last and 11 next file number. */
int SetPDCAttribute(int eAttribId, char *szAttribValue)
{
    if (eAttribId < 0 || eAttribId >= PDC_ATTRIBUTES)
        return -1;
    LOCKED(snprintf(pdc_attribute[eAttribId], sizeof pdc_attribute[eAttribId], "%s", szAttribValue));
    return 0;
}

int GetPDCAttribute(int eAttribId, char *szAttribValue, int nMaxBytesInAttribValue, int *nBytesInAttribValue)
{
    if (eAttribId < 0 || eAttribId >= PDC_ATTRIBUTES)
        return -1;
    LOCKED(snprintf(szAttribValue, nMaxBytesInAttribValue, "%s", pdc_attribute[eAttribId]));
    *nBytesInAttribValue = (int)strlen(szAttribValue);
    return 0;
}

void SetDocCapRuningStatus(int DocCapStatus) { }

/* Blocks until a trigger pull while document capture is enabled (setting 0x77 0x40): the image
 * is written as folder\<file name><next file number>.jpg, its path delivered in UTF-16 with its
 * terminating zero (no bytes when it could not be written), or a "guidance N" line's guidance
 * event; -1 once the imager is closed. */
int GetPDCImageEvent(int pHandle, int *eAttribId, unsigned char *EventMessage, int nMaxBytesInEventMessage, int *nBytesInEventMessage)
{
    int mine = session;
    char line[32], device_path[600], host[1024];
    wchar16 path[1024];
    for (;;) {
        int result = 1;
        usleep(100000);
        pthread_mutex_lock(&imager_lock);
        if (session != mine || !opened) {
            result = -1;
        } else if (block_value(0x77, 0x40) && next_trigger(line, sizeof line)) {
            int number = atoi(pdc_attribute[11]), len = 0;
            if (strncmp(line, "guidance ", 9) == 0) {   /* DOCCAP_EVENT, DOCCAP_FAILURE_EVENT, the code in byte 5 */
                unsigned char guidance[6] = { 0x50, 0xc3, 0, 0, 0, (unsigned char)atoi(line + 9) };
                memcpy(EventMessage, guidance, sizeof guidance);
                *eAttribId = DOCCAP_IMAGE_ISCP_EVENT;
                *nBytesInEventMessage = sizeof guidance;
                pthread_mutex_unlock(&imager_lock);
                return 0;
            }
            snprintf(device_path, sizeof device_path, "%s\\%s%d.jpg", pdc_attribute[1],
                     pdc_attribute[2][0] ? pdc_attribute[2] : "Doc", number);
            snprintf(pdc_attribute[11], sizeof pdc_attribute[11], "%d", number + 1);
            if (write_image(device_path, host, sizeof host)) {
                utf8_to_wide(host, path, 1024);
                while (path[len++])
                    ;
                len = len * 2 < nMaxBytesInEventMessage ? len * 2 : nMaxBytesInEventMessage;
                memcpy(EventMessage, path, len);
            }
            *eAttribId = DOCCAP_DOCUMENT_CAPTURE;
            *nBytesInEventMessage = len;
            result = 0;
        }
        pthread_mutex_unlock(&imager_lock);
        if (result <= 0)
            return result;
    }
}
