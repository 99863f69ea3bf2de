/* Stand-in for the driver library Ai7280drv.dll and the telephone-line test unit behind it.
 * Built as libAi7280drv.so, it holds only the functions that the program calls. It builds the
 * caller ID and SMS messages for real; the unit is one device on port 0 that prints what it
 * does on the line (to standard output, or appended to the file that AI7280_LOG names), and the
 * phone on the line follows the events in the file that AI7280_LINE names, one a line:
 * offhook, onhook, ack D, sms 93 00 6D. Signal settings are taken and not modelled. */
#include <ctype.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

enum { ERR_NO_UNIT = 1, ERR_NOT_OPEN, ERR_DATE_TIME, ERR_EMPTY, ERR_SIGNAL_TYPE, ERR_TOO_LONG, ERR_INDEX };
static const char *error_text[] = { "", "No unit answers on this port", "The device is not open",
    "Date and time must be 8 digits (MMDDhhmm)", "The message is empty",
    "Signal type must be 0 to 9", "The message is too long", "Message byte index out of range" };

#define DEVICE_ID 1
#define MAX_EVENTS 64
#define MAX_MSG 258 /* type, length, 255 data bytes, checksum */
static int device_open;

typedef struct { unsigned char bytes[MAX_MSG]; int count; } message; /* count: all bytes, 0 when empty */
static message cid_msg, sms_tx, sms_rx;
static char dtmf_digits[128], dtmf_stop_code[8], ack_digit[2];

typedef struct { char kind[8]; char digit; message sms; } event;
static event events[MAX_EVENTS];
static int event_count, next_event;
static int program_running;

static const char *signal_names[] = { "LoadDataOnly", "SendData", "Ring_Data", "OSI_Data", "DTAS_Data",
    "Sig_Rev_Data", "Rev_DTAS_Data", "RPAS_Data", "DTAS_ACK_Data", "Rev_OffHk_Data" };

static void unit_print(const char *format, ...)
{
    const char *path = getenv("AI7280_LOG");
    FILE *out = path && *path ? fopen(path, "a") : stdout;
    va_list args;
    if (!out) return;
    va_start(args, format);
    vfprintf(out, format, args);
    va_end(args);
    fputc('\n', out);
    if (out == stdout) fflush(out); else fclose(out);
}

static char *hex_bytes(const message *m, char *text)
{
    int i;
    text[0] = 0;
    for (i = 0; i < m->count; i++) sprintf(text + 3 * i, "%02X ", m->bytes[i]);
    if (m->count) text[3 * m->count - 1] = 0;
    return text;
}

static int check_device(int deviceid) { return device_open && deviceid == DEVICE_ID ? 0 : ERR_NOT_OPEN; }

/* The next event of the line when it is of the kind asked for, else NULL and the event stays. */
static event *take_event(const char *kind)
{
    if (next_event >= event_count || (kind && strcmp(events[next_event].kind, kind))) return NULL;
    return &events[next_event++];
}

static void read_line_file(void)
{
    const char *path = getenv("AI7280_LINE");
    FILE *in = path && *path ? fopen(path, "r") : NULL;
    char line[1024];
    event_count = next_event = 0;
    while (in && event_count < MAX_EVENTS && fgets(line, sizeof line, in)) {
        event *e = &events[event_count];
        char *p = line;
        int n = 0;
        memset(e, 0, sizeof *e);
        if (sscanf(line, "%7s%n", e->kind, &n) != 1) continue;
        p += n;
        if (!strcmp(e->kind, "ack")) sscanf(p, " %c", &e->digit);
        while (!strcmp(e->kind, "sms") && e->sms.count < MAX_MSG && sscanf(p, "%hhx%n", &e->sms.bytes[e->sms.count], &n) == 1) {
            e->sms.count++;
            p += n;
        }
        event_count++;
    }
    if (in) fclose(in);
}

/* A message: its type, the length of what follows up to the checksum, the data, and a checksum
 * byte that makes all its bytes add up to 0 modulo 256. */
static void finish_message(message *m)
{
    int i, sum = 0;
    m->bytes[1] = (unsigned char)(m->count - 3);
    for (i = 0; i < m->count - 1; i++) sum += m->bytes[i];
    m->bytes[m->count - 1] = (unsigned char)-sum;
}

static void start_message(message *m, int type)
{
    m->bytes[0] = (unsigned char)type;
    m->count = 3;
    finish_message(m);
}

static int add_bytes(message *m, const unsigned char *data, int length)
{
    if (length < 0 || m->count + length > MAX_MSG) return ERR_TOO_LONG;
    if (length) memcpy(m->bytes + m->count - 1, data, length);
    m->count += length;
    finish_message(m);
    return 0;
}

static int add_parameter(int type, const unsigned char *data, int length)
{
    unsigned char head[2] = { (unsigned char)type, (unsigned char)length };
    if (length > 255) return ERR_TOO_LONG;
    return add_bytes(&cid_msg, head, 2) ? ERR_TOO_LONG : add_bytes(&cid_msg, data, length);
}

static int add_text(int type, const char *text) { return add_parameter(type, (const unsigned char *)text, (int)strlen(text)); }

static int check_date_time(const char *date_time)
{
    int i;
    for (i = 0; i < 8; i++) if (!isdigit((unsigned char)date_time[i])) return ERR_DATE_TIME;
    return date_time[8] ? ERR_DATE_TIME : 0;
}

static int sdmf(int type, const char *date_time, const char *text)
{
    int err = check_date_time(date_time);
    if (err) return err;
    start_message(&cid_msg, type);
    return add_bytes(&cid_msg, (const unsigned char *)date_time, 8) ? ERR_TOO_LONG
         : add_bytes(&cid_msg, (const unsigned char *)text, (int)strlen(text));
}

/* device */
int Get_DLLVer(int *major, int *minor) { *major = 1; *minor = 0; return 0; }

int Open_Device(int *deviceid, int port, const char *serial)
{
    (void)serial;
    if (port != 0) return ERR_NO_UNIT;
    device_open = 1;
    *deviceid = DEVICE_ID;
    read_line_file();
    unit_print("Open_Device port %d: device %d", port, DEVICE_ID);
    return 0;
}

int Close_Device(int *deviceid)
{
    int err = check_device(*deviceid);
    if (err) return err;
    device_open = 0;
    unit_print("Close_Device %d", *deviceid);
    return 0;
}

int Get_DeviceVer(int deviceid, char *soft_version, char *hard_version, char *serial, char *unit_id)
{
    int err = check_device(deviceid);
    if (err) return err;
    strcpy(soft_version, "1.0 stand-in");
    strcpy(hard_version, "stand-in");
    strcpy(serial, "STANDIN-0001");
    sprintf(unit_id, "%d", deviceid);
    return 0;
}

int Get_ErrorDesc(int code, char *description)
{
    int known = code > 0 && code < (int)(sizeof error_text / sizeof *error_text);
    sprintf(description, "%s", known ? error_text[code] : "Unknown error");
    return known ? 0 : ERR_INDEX;
}

int Waitms(int ms) { usleep(ms * 1000); return 0; }

/* telephone interface */
int Set_TelIntFeed(int deviceid, float voltage, float current, int volt_feed_mode)
{
    int err = check_device(deviceid);
    if (!err) unit_print("Set_TelIntFeed %d: %g V, %g mA, voltage feed %d", deviceid, voltage, current, volt_feed_mode);
    return err;
}

int Set_TelIntDisconnect(int deviceid, int disconnect)
{
    int err = check_device(deviceid);
    if (!err) unit_print("Set_TelIntDisconnect %d: %d", deviceid, disconnect);
    return err;
}

int Wait_For_HookState(int deviceid, int max_time, int expected_hook_state, int *is_changed)
{
    int err = check_device(deviceid);
    (void)max_time;
    if (!err) *is_changed = take_event(expected_hook_state ? "offhook" : "onhook") != NULL;
    return err;
}

/* global programs: the unit would run the opcodes; the stand-in runs until the phone hangs up. */
int Run_GlobalProgram(int deviceid, int vtp, const char *program)
{
    int err = check_device(deviceid);
    if (err) return err;
    program_running = 1;
    unit_print("Run_GlobalProgram %d: VTP %d, %d characters", deviceid, vtp, (int)strlen(program));
    return 0;
}

int Get_GlobalProgramStatus(int deviceid, int vtp, int *status)
{
    int err = check_device(deviceid);
    event *e;
    (void)vtp;
    if (err) return err;
    if (program_running) {
        e = take_event(NULL);
        program_running = e && strcmp(e->kind, "onhook");
    }
    *status = program_running;
    return 0;
}

int Halt_GlobalProgram(int deviceid)
{
    int err = check_device(deviceid);
    if (err) return err;
    program_running = 0;
    unit_print("Halt_GlobalProgram %d", deviceid);
    return 0;
}

/* caller ID settings shape the signals, which the stand-in does not rebuild */
int CID_Set_FSK(float a, float b, float c, float d, float e) { (void)a; (void)b; (void)c; (void)d; (void)e; return 0; }
int CID_Set_DTAS(float a, float b, float c, float d, float e) { (void)a; (void)b; (void)c; (void)d; (void)e; return 0; }
int CID_Set_RPAS(float a, float b, float c, float d, int e, float f) { (void)a; (void)b; (void)c; (void)d; (void)e; (void)f; return 0; }
int CID_Set_Ring(float a, float b, float c, int d, float e) { (void)a; (void)b; (void)c; (void)d; (void)e; return 0; }
int CID_Set_RingCadence(int a, float b, float c, float d, float e, float f, float g) { (void)a; (void)b; (void)c; (void)d; (void)e; (void)f; (void)g; return 0; }
int CID_Set_NumRings(int a) { (void)a; return 0; }
int CID_Set_DTMF(float a, float b, float c, float d, float e) { (void)a; (void)b; (void)c; (void)d; (void)e; return 0; }
int CID_Set_MessageFormat(int a, int b, int c, int d) { (void)a; (void)b; (void)c; (void)d; return 0; }
int CID_Set_TimingToRing(float ms) { (void)ms; return 0; }
int CID_Set_TimingToData(float ms) { (void)ms; return 0; }
int CID_Set_TimingToDTAS(float ms) { (void)ms; return 0; }
int CID_Set_TimingToLineReverse(float ms) { (void)ms; return 0; }
int CID_Set_ACKDetector(int a, const char *b, float c, float d) { (void)a; (void)b; (void)c; (void)d; return 0; }
int CID_Set_OSI_Duration(float a) { (void)a; return 0; }

/* the caller ID message, held between calls */
int CID_ClearMessage(void) { cid_msg.count = 0; dtmf_digits[0] = 0; return 0; }
int CID_SDMF_Number(const char *date_time, const char *number) { return sdmf(0x04, date_time, number); }
int CID_SDMF_Absence(const char *date_time, const char *reason) { return sdmf(0x04, date_time, reason); }

int CID_SDMF_VMWI(int activate)
{
    const unsigned char *data = (const unsigned char *)(activate ? "\x42\x42\x42" : "\x6F\x6F\x6F");
    start_message(&cid_msg, 0x06);
    return add_bytes(&cid_msg, data, 3);
}

int CID_MDMF_Set_MessageType(int type) { start_message(&cid_msg, type); return 0; }

int CID_MDMF_Add_DateTime(const char *date_time)
{
    int err = check_date_time(date_time);
    return err ? err : add_text(0x01, date_time);
}

int CID_MDMF_Add_CallingNum(const char *number) { return add_text(0x02, number); }
int CID_MDMF_Add_NumAbsence(const char *reason) { return add_text(0x04, reason); }
int CID_MDMF_Add_CallingName(const char *name) { return add_text(0x07, name); }
int CID_MDMF_Add_NameAbsence(const char *reason) { return add_text(0x08, reason); }

int CID_MDMF_Add_VisualInd(int activate)
{
    unsigned char value = activate ? 0xFF : 0x00;
    return add_parameter(0x0B, &value, 1);
}

int CID_Get_NumMessageBytes(int *count) { *count = cid_msg.count; return 0; }

int CID_Get_MessageByte(int index, int *value)
{
    if (index < 1 || index > cid_msg.count) return ERR_INDEX;
    *value = cid_msg.bytes[index - 1];
    return 0;
}

int CID_Get_CheckSum(int *value)
{
    if (!cid_msg.count) return ERR_EMPTY;
    *value = cid_msg.bytes[cid_msg.count - 1];
    return 0;
}

int CID_Set_CheckSum(int value)
{
    if (!cid_msg.count) return ERR_EMPTY;
    cid_msg.bytes[cid_msg.count - 1] = (unsigned char)value;
    return 0;
}

int CID_DTMF_Set_StopCode(const char *stop_code) { snprintf(dtmf_stop_code, sizeof dtmf_stop_code, "%s", stop_code); return 0; }

int CID_DTMF_AddParameter(const char *start_code, const char *param)
{
    size_t used = strlen(dtmf_digits);
    if (used + strlen(start_code) + strlen(param) + sizeof dtmf_stop_code > sizeof dtmf_digits) return ERR_TOO_LONG;
    sprintf(dtmf_digits + used, "%s%s", start_code, param);
    return 0;
}

/* Sends the message with the signal sequence; 8 waits for the phone's ACK digit, 9 for off-hook. */
int CID_Send(int deviceid, int signal_type, int *data_sent)
{
    int err = check_device(deviceid), sent = 1;
    char text[3 * MAX_MSG + 1];
    event *e;
    if (err) return err;
    if (signal_type < 0 || signal_type > 9) return ERR_SIGNAL_TYPE;
    if (!cid_msg.count && !dtmf_digits[0]) return ERR_EMPTY;
    ack_digit[0] = 0;
    if (signal_type == 0) sent = 0;
    if (signal_type == 8) {
        e = take_event("ack");
        sent = e != NULL;
        if (e) ack_digit[0] = e->digit;
    }
    if (signal_type == 9) sent = take_event("offhook") != NULL;
    if (data_sent) *data_sent = sent;
    if (dtmf_digits[0]) sprintf(text, "%s%s", dtmf_digits, dtmf_stop_code);
    else hex_bytes(&cid_msg, text);
    unit_print("CID_Send %d %s: %s%s", deviceid, signal_names[signal_type], text,
        sent ? "" : signal_type ? " (not sent, no answer)" : " (loaded)");
    return 0;
}

int CID_Get_ACK_Info(char *digit, float *row_freq, float *column_freq, float *row_level, float *column_level,
    float *start_time, float *stop_time)
{
    static const char keys[] = "123A456B789C*0#D";
    static const float rows[] = { 697, 770, 852, 941 }, columns[] = { 1209, 1336, 1477, 1633 };
    const char *key = ack_digit[0] ? strchr(keys, ack_digit[0]) : NULL;
    if (key) strcpy(digit, ack_digit); /* with no digit the caller's buffer stays as it was */
    *row_freq = key ? rows[(key - keys) / 4] : 0;
    *column_freq = key ? columns[(key - keys) % 4] : 0;
    *row_level = *column_level = *start_time = *stop_time = 0;
    return 0;
}

/* SMS */
int SMS_Reset_Timer(int deviceid) { return check_device(deviceid); }
int SMS_Set_FSK(float a, float b, float c, float d, float e) { (void)a; (void)b; (void)c; (void)d; (void)e; return 0; }
int SMS_Set_TXMessageFormat(int a, int b, int c, int d) { (void)a; (void)b; (void)c; (void)d; return 0; }
int SMS_Set_RXProtocol(int a) { (void)a; return 0; }
int SMS_Set_MinFSKLevel(float a) { (void)a; return 0; }

int SMS_Set_TXMessage(int type, const unsigned char *tl_data, int count)
{
    start_message(&sms_tx, type);
    return add_bytes(&sms_tx, tl_data, count);
}

int SMS_Send(int deviceid, float delay, int wait)
{
    int err = check_device(deviceid);
    char text[3 * MAX_MSG + 1];
    (void)delay; (void)wait;
    if (err) return err;
    if (!sms_tx.count) return ERR_EMPTY;
    unit_print("SMS_Send %d: %s", deviceid, hex_bytes(&sms_tx, text));
    return 0;
}

int SMS_Receive(int deviceid, float timeout, int wait, int *received, int *timed_out)
{
    int err = check_device(deviceid);
    event *e;
    (void)timeout; (void)wait;
    if (err) return err;
    e = take_event("sms");
    if (e) sms_rx = e->sms;
    *received = e != NULL;
    *timed_out = e == NULL;
    return 0;
}

static int rx_tl_count(void) { return sms_rx.count > 3 ? sms_rx.count - 3 : 0; }

int SMS_Get_RXMessageInfo(int deviceid, int *cs_detected, int *total_bytes, int *tl_count, float *fsk_level,
    float *start_time, float *stop_time)
{
    int err = check_device(deviceid);
    if (err) return err;
    *cs_detected = 0;
    *total_bytes = sms_rx.count;
    *tl_count = rx_tl_count();
    *fsk_level = *start_time = *stop_time = 0;
    return 0;
}

int SMS_Get_RXData(int deviceid, int *type, int *length, int *xsum, int *xsum_ok, int *frame_errors,
    unsigned char *tl_bytes, int bytes_to_copy, int *bytes_copied)
{
    int err = check_device(deviceid), i, sum = 0, copy = rx_tl_count();
    if (err) return err;
    for (i = 0; i < sms_rx.count; i++) sum += sms_rx.bytes[i];
    *type = sms_rx.bytes[0];
    *length = sms_rx.bytes[1];
    *xsum = sms_rx.count ? sms_rx.bytes[sms_rx.count - 1] : 0;
    *xsum_ok = sms_rx.count >= 3 && sum % 256 == 0 && sms_rx.bytes[1] == copy;
    *frame_errors = 0;
    if (copy > bytes_to_copy) copy = bytes_to_copy;
    if (copy > 0) memcpy(tl_bytes, sms_rx.bytes + 2, copy);
    if (bytes_copied) *bytes_copied = copy > 0 ? copy : 0;
    return 0;
}
