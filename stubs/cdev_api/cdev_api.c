/*
 * Stand-in for the ARINC 429 board's native driver (cdev_api.DLL / CDEV_API.dll), which cannot be had here.
 * It simulates one board, number 0, with 8 transmit and 8 receive channels, and holds only the entry points
 * that ArincCsApp (through 002_ArincAPI) and Arinc429Example (through 003_BralaViaArinc) call.
 * Scheduled words go out at their rates while the board runs, transmitter n looping back to receiver n,
 * with parity and bit rate applied; the board clock counts microseconds from ar_open.
 * Status codes and item numbers are the ones in 003_BralaViaArinc/src/Arinc.vb.
 */
#include <pthread.h>
#include <stdint.h>
#include <string.h>
#include <time.h>

#define ARS_NODATA 0
#define ARS_NORMAL 1
#define ARS_GOTDATA 4
#define ARS_INVBOARD 1005
#define ARS_BRDNOTLOAD 1008
#define ARS_INVARG 1019

#define ARU_RX_BITRATE 1
#define ARU_TX_BITRATE 2
#define ARU_RX_PARITY 3
#define ARU_TX_PARITY 4
#define ARU_FW_VERSION 20
#define AR_ODD 0
#define AR_EVEN 1
#define AR_ON 7

#define CHANNELS 8
#define MESSAGES 1024
#define FIFO_SIZE 4096
#define ITEMS 256
#define FIRMWARE 0x23
#define BOARD_NAME "ARINC 429 simulated board"
#define VERSION "SIM 1.0"

typedef struct { uint32_t messageIndex, board, channel, rate, start, txCount, data; } AR_SCHEDULED_MSG_ENTRY_TYPE;
typedef struct { uint64_t timeTagFormat, timeTag, referenceTimeTag; } AR_TIMETAG_TYPE;

typedef struct { AR_SCHEDULED_MSG_ENTRY_TYPE entry; int64_t next; uint32_t sent; } message_t;
typedef struct { uint32_t data; uint64_t timeTag; } word_t;
typedef struct { word_t words[FIFO_SIZE]; int head, count; word_t latest; int hasLatest; } receiver_t;
typedef struct { int item, channel, value; } setting_t;

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static pthread_cond_t changed;
static int opened, running, messageCount, settingCount;
static int64_t clockBase; /* host time at which the board clock reads 0 */
static message_t messages[MESSAGES];
static receiver_t receivers[CHANNELS];
static setting_t settings[ITEMS];

__attribute__((constructor)) static void init_cond(void)
{
    pthread_condattr_t attr;
    pthread_condattr_init(&attr);
    pthread_condattr_setclock(&attr, CLOCK_MONOTONIC);
    pthread_cond_init(&changed, &attr);
}

static int64_t now_us(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (int64_t)ts.tv_sec * 1000000 + ts.tv_nsec / 1000;
}

static int ready(int board) { return board == 0 && opened; }

static int get_setting(int item, int channel)
{
    for (int i = 0; i < settingCount; i++)
        if (settings[i].item == item && settings[i].channel == channel)
            return settings[i].value;
    return item == ARU_FW_VERSION ? FIRMWARE : 0;
}

static short set_setting(short board, int item, int channel, int value)
{
    int i = 0;
    if (!ready(board))
        return ARS_BRDNOTLOAD;
    while (i < settingCount && !(settings[i].item == item && settings[i].channel == channel))
        i++;
    if (i == ITEMS)
        return ARS_INVARG;
    settings[i] = (setting_t){ item, channel, value };
    if (i == settingCount)
        settingCount++;
    return ARS_NORMAL;
}

static int ones(uint32_t w)
{
    int n = 0;
    for (; w; w >>= 1)
        n += w & 1;
    return n;
}

/* Puts one word of a transmit channel on the bus; it arrives at the receive channel of the same number. */
static void transmit(int channel, uint32_t data, int64_t at)
{
    int parity = get_setting(ARU_TX_PARITY, channel);
    receiver_t *r = &receivers[channel];
    if (parity == AR_ODD || parity == AR_EVEN)
    {
        data &= 0x7FFFFFFF;
        if ((ones(data) % 2 == 0) == (parity == AR_ODD))
            data |= 0x80000000;
    }
    if (get_setting(ARU_TX_BITRATE, channel) != get_setting(ARU_RX_BITRATE, channel))
        return;
    if (get_setting(ARU_RX_PARITY, channel) == AR_ON && ones(data) % 2 == 0)
        return;
    r->latest = (word_t){ data, (uint64_t)(at - clockBase) };
    r->hasLatest = 1;
    if (r->count == FIFO_SIZE)
    {
        r->head = (r->head + 1) % FIFO_SIZE;
        r->count--;
    }
    r->words[(r->head + r->count++) % FIFO_SIZE] = r->latest;
}

static int forever(const message_t *m) { return m->entry.txCount == 0 || (int32_t)m->entry.txCount < 0; }

static int active(const message_t *m) { return m->entry.rate > 0 && (forever(m) || m->sent < m->entry.txCount); }

/* Sends every scheduled word that has come due up to the given host time. */
static void advance(int64_t until)
{
    if (!running)
        return;
    for (int i = 0; i < messageCount; i++)
        for (message_t *m = &messages[i]; active(m) && m->next <= until; m->sent++)
        {
            transmit(m->entry.channel, m->entry.data, m->next);
            m->next += (int64_t)m->entry.rate * 1000;
        }
}

static void schedule(message_t *m, int64_t from)
{
    m->next = from + (int64_t)m->entry.start * 1000;
    m->sent = 0;
}

static short check_channel(short board, short channel)
{
    if (!ready(board))
        return ARS_BRDNOTLOAD;
    return channel < 0 || channel >= CHANNELS ? ARS_INVARG : ARS_NORMAL;
}

static short check_entries(int count, const AR_SCHEDULED_MSG_ENTRY_TYPE *entries)
{
    for (int i = 0; i < count; i++)
    {
        if (!ready(entries[i].board))
            return ARS_BRDNOTLOAD;
        if (entries[i].channel >= CHANNELS)
            return ARS_INVARG;
    }
    return ARS_NORMAL;
}

int ar_set_preload_config(short board, short item, uint32_t value)
{
    (void)item; (void)value;
    return board == 0 ? ARS_NORMAL : ARS_INVBOARD;
}

short ar_open(short board)
{
    if (board != 0)
        return ARS_INVBOARD;
    pthread_mutex_lock(&lock);
    opened = 1;
    running = messageCount = settingCount = 0;
    memset(receivers, 0, sizeof receivers);
    clockBase = now_us();
    pthread_cond_broadcast(&changed);
    pthread_mutex_unlock(&lock);
    return ARS_NORMAL;
}

short ar_close(short board)
{
    short status = ARS_BRDNOTLOAD;
    pthread_mutex_lock(&lock);
    if (ready(board))
    {
        opened = running = 0;
        status = ARS_NORMAL;
        pthread_cond_broadcast(&changed);
    }
    pthread_mutex_unlock(&lock);
    return status;
}

const char *ar_get_error(short error)
{
    switch (error)
    {
    case ARS_NODATA: return "No data available";
    case ARS_NORMAL: return "Normal, successful completion";
    case ARS_GOTDATA: return "Data received";
    case ARS_INVBOARD: return "Invalid board number: no such board";
    case ARS_BRDNOTLOAD: return "Board not opened";
    case ARS_INVARG: return "Invalid argument";
    default: return "Unknown error code";
    }
}

const char *ar_get_boardname(uint32_t board, char *name)
{
    (void)board;
    if (name)
        strcpy(name, BOARD_NAME);
    return BOARD_NAME;
}

short ar_num_xchans(short board) { return board == 0 ? CHANNELS : 0; }

short ar_num_rchans(short board) { return board == 0 ? CHANNELS : 0; }

void ar_version(char *version)
{
    size_t room = strlen(version), length = strlen(VERSION);
    memcpy(version, VERSION, length < room ? length + 1 : room);
}

short ar_board_test(short board, short testType)
{
    (void)testType;
    pthread_mutex_lock(&lock);
    short status = ready(board) ? ARS_NORMAL : ARS_BRDNOTLOAD;
    pthread_mutex_unlock(&lock);
    return status;
}

short ar_get_device_config(short board, short channel, short item, short *value)
{
    short status = ARS_BRDNOTLOAD;
    pthread_mutex_lock(&lock);
    if (ready(board))
    {
        *value = (short)get_setting(item, channel);
        status = ARS_NORMAL;
    }
    pthread_mutex_unlock(&lock);
    return status;
}

short ar_set_device_config(short board, short channel, short item, short value)
{
    pthread_mutex_lock(&lock);
    advance(now_us());
    short status = set_setting(board, item, channel, value);
    pthread_mutex_unlock(&lock);
    return status;
}

/* 573 items are kept apart from the per-channel ones, under channel -1. */
short ar_set_573_config(short board, short item, int value)
{
    pthread_mutex_lock(&lock);
    short status = set_setting(board, item, -1, value);
    pthread_mutex_unlock(&lock);
    return status;
}

short ar_define_msg_block(int numberOfEntries, AR_SCHEDULED_MSG_ENTRY_TYPE *entries)
{
    pthread_mutex_lock(&lock);
    int64_t now = now_us();
    advance(now);
    short status = check_entries(numberOfEntries, entries);
    if (status == ARS_NORMAL && messageCount + numberOfEntries > MESSAGES)
        status = ARS_INVARG;
    for (int i = 0; status == ARS_NORMAL && i < numberOfEntries; i++)
    {
        message_t *m = &messages[messageCount];
        entries[i].messageIndex = (uint32_t)messageCount++;
        m->entry = entries[i];
        schedule(m, now);
    }
    pthread_cond_broadcast(&changed);
    pthread_mutex_unlock(&lock);
    return status;
}

short ar_modify_msg_block(int numberOfEntries, AR_SCHEDULED_MSG_ENTRY_TYPE *entries)
{
    pthread_mutex_lock(&lock);
    int64_t now = now_us();
    advance(now);
    short status = check_entries(numberOfEntries, entries);
    for (int i = 0; status == ARS_NORMAL && i < numberOfEntries; i++)
        if (entries[i].messageIndex >= (uint32_t)messageCount)
            status = ARS_INVARG;
    for (int i = 0; status == ARS_NORMAL && i < numberOfEntries; i++)
    {
        message_t *m = &messages[entries[i].messageIndex];
        m->entry = entries[i];
        schedule(m, now);
    }
    pthread_cond_broadcast(&changed);
    pthread_mutex_unlock(&lock);
    return status;
}

short ar_set_time(short board, AR_TIMETAG_TYPE *timeTag)
{
    short status = ARS_BRDNOTLOAD;
    pthread_mutex_lock(&lock);
    if (ready(board))
    {
        int64_t now = now_us();
        advance(now);
        clockBase = now - (int64_t)timeTag->timeTag;
        status = ARS_NORMAL;
    }
    pthread_mutex_unlock(&lock);
    return status;
}

short ar_go(short board)
{
    short status = ARS_BRDNOTLOAD;
    pthread_mutex_lock(&lock);
    if (ready(board))
    {
        int64_t now = now_us();
        advance(now);
        running = 1;
        for (int i = 0; i < messageCount; i++)
            schedule(&messages[i], now);
        status = ARS_NORMAL;
        pthread_cond_broadcast(&changed);
    }
    pthread_mutex_unlock(&lock);
    return status;
}

short ar_stop(short board)
{
    short status = ARS_BRDNOTLOAD;
    pthread_mutex_lock(&lock);
    if (ready(board))
    {
        advance(now_us());
        running = 0;
        status = ARS_NORMAL;
        pthread_cond_broadcast(&changed);
    }
    pthread_mutex_unlock(&lock);
    return status;
}

/* Host time at which the next word is due on the channel, or -1 when none is. */
static int64_t next_due(int channel)
{
    int64_t due = -1;
    for (int i = 0; running && i < messageCount; i++)
        if (active(&messages[i]) && messages[i].entry.channel == (uint32_t)channel && (due < 0 || messages[i].next < due))
            due = messages[i].next;
    return due;
}

short ar_getnext_xt(short board, short channel, uint32_t *data, AR_TIMETAG_TYPE *timeTag)
{
    short status;
    pthread_mutex_lock(&lock);
    int64_t now = now_us(), deadline = now + 1000000;
    for (;;)
    {
        if ((status = check_channel(board, channel)) != ARS_NORMAL)
            break;
        advance(now);
        receiver_t *r = &receivers[channel];
        if (r->count > 0)
        {
            *data = r->words[r->head].data;
            timeTag->timeTag = r->words[r->head].timeTag;
            r->head = (r->head + 1) % FIFO_SIZE;
            r->count--;
            status = ARS_GOTDATA;
            break;
        }
        if (now >= deadline)
        {
            status = ARS_NODATA;
            break;
        }
        int64_t wake = next_due(channel);
        if (wake < 0 || wake > deadline)
            wake = deadline;
        struct timespec ts = { wake / 1000000, (wake % 1000000) * 1000 };
        pthread_cond_timedwait(&changed, &lock, &ts);
        now = now_us();
    }
    pthread_mutex_unlock(&lock);
    return status;
}

/* The label is not used to filter: the example passes its time-tag choice in its place. */
int ar_get_latest_t(short board, short channel, unsigned short label, uint32_t *data, uint64_t *timeTag)
{
    (void)label;
    pthread_mutex_lock(&lock);
    int status = check_channel(board, channel);
    if (status == ARS_NORMAL)
    {
        advance(now_us());
        if (!receivers[channel].hasLatest)
            status = ARS_NODATA;
        else
        {
            *data = receivers[channel].latest.data;
            *timeTag = receivers[channel].latest.timeTag;
        }
    }
    pthread_mutex_unlock(&lock);
    return status;
}
