/*
 * Stand-in for TWB.dll, the driver of the I/O board: a simulated board behind the entry points
 * that the sample programs call. It is not the board's driver; it is written from its callers.
 *
 * - Handles are small positive numbers. Open(number) opens board <number>; OpenByAddress(text)
 *   opens the board of a well-formed dotted IPv4 text and makes no network traffic. A board keeps
 *   its state across Close and a later Open in the same process. Open options are accepted
 *   whatever bits they hold.
 * - Inputs come from the text file named by TWB_INPUT, read again at every call that reads, one
 *   "NAME VALUE" per line (a missing name reads as 0): AD0..AD3 in volts; P1, P2, P4, P5, PA pin
 *   levels as a byte (decimal or 0x..); PC0..PC3, TCLKA and TCLKB in pulses per second (negative:
 *   counting down).
 * - Counters move with time: a started pulse counter grows by its input's rate; timer 1 counts
 *   TCLKA and timer 2 TCLKB in count modes (with sign in 2-phase mode only), as a 16-bit count.
 *   A started PWM channel armed with n pulses has n - floor(elapsed * frequency) left and stops
 *   by itself at 0; one without a count runs until its mode is set again.
 * - Serial channels SCI0 and SCI1 loop their output back: what SCIWrite sends waits in the same
 *   channel's receive queue, whose length SCIReadStatus reports; SCIRead takes up to n bytes of it.
 * - Program and console: ATFDownload needs a readable file; before it, user commands answer
 *   TW_ATF_STATUS. Each user command queues a 2-byte status word (0: done) for the next Read;
 *   command 2 with 1024 bytes is the LCD image (8 pages of 128 column bytes). Read with nothing
 *   queued answers TW_TIMEOUT.
 * - Flash: blocks 0..3 of 4 KB at n*0x1000, erased (0xFF) at first; FlashWrite needs its bytes
 *   erased and in range.
 * - When TWB_TRACE names a file, every call appends one line to it: its name, its arguments, any
 *   data bytes in hex and the status it returns.
 */
#include <math.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#define TW_OK                  0x00000000u
#define TW_INVALID_HANDLE      0x00000001u
#define TW_DEVICE_NOT_FOUND    0x00000002u
#define TW_INVALID_PARAMETER   0x00000006u
#define TW_INVALID_BAUD_RATE   0x00000007u
#define TW_TIMEOUT             0xFFFF0001u
#define TW_FILE_ERROR          0xFFFF0002u
#define TW_FLASH_ERR_ADDRESS   0xFFFF0211u
#define TW_FLASH_ERR_NOT_ERASED 0xFFFF0212u
#define TW_ATF_STATUS          0xFFFFFE00u

#define MAX_BOARDS  32
#define MAX_HANDLES 64

/* Port addresses of the wrappers (TWB.cs and TWB.vb give the same numbers). */
#define PORT_P1          0x00FFFFD0u
#define PORT_P2          0x00FFFFD1u
#define PORT_P4          0x00FFFFD3u
#define PORT_P5          0x00FFFFD4u
#define PORT_PA          0x00FFFFD9u
#define PORT_DA0         0x00FFFF9Cu
#define PORT_DA1         0x00FFFF9Du
#define PORT_USER_STATUS 0x00FFE7F6u
#define PORT_POUT        0xFFFFFFFFu

#define INIT_PORT_DIR  0x00000001u
#define INIT_PORT_DATA 0x00000002u
#define INIT_TIMER     0x00000010u
#define INIT_SCI       0x00000040u
#define INIT_PC        0x00000080u

#define TIMER_DISABLE      0
#define TIMER_PWM          1
#define TIMER_COUNT_2PHASE 5
#define PC_COUNT_SINGLE    3

#define SCI_QUEUE   4096

#define LCD_BYTES   1024
#define FLASH_BLOCK 0x1000
#define FLASH_BYTES (4 * FLASH_BLOCK)
#define CONSOLE     64

/* PC_BITS of the wrappers, in PC0..PC3 order. */
static const int pc_bits[4] = { 0x10, 0x20, 0x02, 0x04 };

enum { REG_P4, REG_PA, REG_DA0, REG_DA1, REG_USER_STATUS, REG_POUT, REG_COUNT };

struct board {
	int used;
	int number;               /* board number, or -1 for a board opened by address */
	char address[16];
	unsigned char latch[REG_COUNT];
	unsigned char dir_p4, dir_pa;
	unsigned char bus[0x10000];  /* bytes written on the bus, by the low 16 address bits */
	double last;                 /* time the counters were last moved on */
	struct {
		int mode, started, armed;
		double count, frequency, duty, phase, emitted;
		uint32_t pulses;
	} timer[3];
	struct {
		int mode, started;
		double count;
	} pc[4];
	struct {
		int mode, baud, length;
		unsigned char queue[SCI_QUEUE];
	} sci[2];
	int program_loaded;
	int console_length;            /* bytes the board's program has queued for Read */
	unsigned char console[CONSOLE];
	unsigned char lcd[LCD_BYTES];
	unsigned char flash[FLASH_BYTES];
};

struct inputs {
	double ad[4];
	int p1, p2, p4, p5, pa;
	double pc[4], tclka, tclkb;
};

static struct board *boards[MAX_BOARDS];
static struct board *handles[MAX_HANDLES + 1];

/* ---- trace ---------------------------------------------------------------------------------- */

static char trace_line[8192];
static size_t trace_len;

static void trace_begin(const char *name)
{
	trace_len = (size_t)snprintf(trace_line, sizeof trace_line, "%s", name);
}

static void trace(const char *fmt, ...)
{
	va_list ap;
	if (trace_len >= sizeof trace_line - 1)
		return;
	trace_line[trace_len++] = ' ';
	va_start(ap, fmt);
	trace_len += (size_t)vsnprintf(trace_line + trace_len, sizeof trace_line - trace_len, fmt, ap);
	va_end(ap);
	if (trace_len > sizeof trace_line - 1)
		trace_len = sizeof trace_line - 1;
}

static void trace_bytes(const char *label, const unsigned char *data, int n)
{
	int i;
	trace("%s=", label);
	for (i = 0; data != NULL && i < n && trace_len < sizeof trace_line - 4; i++)
		trace_len += (size_t)snprintf(trace_line + trace_len, sizeof trace_line - trace_len,
		                              i ? " %02X" : "%02X", data[i]);
}

static uint32_t trace_end(uint32_t status)
{
	const char *path = getenv("TWB_TRACE");
	FILE *f;
	trace("-> %u", status);
	if (path == NULL || *path == '\0' || (f = fopen(path, "a")) == NULL)
		return status;
	fprintf(f, "%s\n", trace_line);
	fclose(f);
	return status;
}

/* ---- inputs --------------------------------------------------------------------------------- */

static void read_inputs(struct inputs *in)
{
	const char *path = getenv("TWB_INPUT");
	char line[256], name[64];
	double value;
	FILE *f;

	memset(in, 0, sizeof *in);
	if (path == NULL || (f = fopen(path, "r")) == NULL)
		return;
	while (fgets(line, sizeof line, f) != NULL) {
		char text[64], *end;
		if (sscanf(line, "%63s %63s", name, text) != 2)
			continue;
		value = (text[0] == '0' && (text[1] == 'x' || text[1] == 'X'))
		        ? (double)strtoul(text, &end, 16) : strtod(text, &end);
		if (strcmp(name, "AD0") == 0) in->ad[0] = value;
		else if (strcmp(name, "AD1") == 0) in->ad[1] = value;
		else if (strcmp(name, "AD2") == 0) in->ad[2] = value;
		else if (strcmp(name, "AD3") == 0) in->ad[3] = value;
		else if (strcmp(name, "P1") == 0) in->p1 = (int)value & 0xFF;
		else if (strcmp(name, "P2") == 0) in->p2 = (int)value & 0xFF;
		else if (strcmp(name, "P4") == 0) in->p4 = (int)value & 0xFF;
		else if (strcmp(name, "P5") == 0) in->p5 = (int)value & 0xFF;
		else if (strcmp(name, "PA") == 0) in->pa = (int)value & 0xFF;
		else if (strcmp(name, "PC0") == 0) in->pc[0] = value;
		else if (strcmp(name, "PC1") == 0) in->pc[1] = value;
		else if (strcmp(name, "PC2") == 0) in->pc[2] = value;
		else if (strcmp(name, "PC3") == 0) in->pc[3] = value;
		else if (strcmp(name, "TCLKA") == 0) in->tclka = value;
		else if (strcmp(name, "TCLKB") == 0) in->tclkb = value;
	}
	fclose(f);
}

/* ---- time ----------------------------------------------------------------------------------- */

static double now(void)
{
	struct timespec ts;
	clock_gettime(CLOCK_MONOTONIC, &ts);
	return ts.tv_sec + ts.tv_nsec / 1e9;
}

static void reset_timers(struct board *b)
{
	memset(b->timer, 0, sizeof b->timer);
}

static void reset_counters(struct board *b)
{
	int i;
	memset(b->pc, 0, sizeof b->pc);
	for (i = 0; i < 4; i++)
		b->pc[i].mode = PC_COUNT_SINGLE;
}

/* Moves the counters and the PWM pulses on by the time since the last call, at today's rates. */
static void advance(struct board *b)
{
	struct inputs in;
	double t = now(), dt = t - b->last;
	int i;

	b->last = t;
	read_inputs(&in);
	for (i = 0; i < 4; i++)
		if (b->pc[i].started)
			b->pc[i].count += in.pc[i] * dt;
	for (i = 0; i < 3; i++) {
		if (!b->timer[i].started)
			continue;
		if (b->timer[i].mode == TIMER_PWM) {
			b->timer[i].emitted += b->timer[i].frequency * dt;
			if (b->timer[i].armed && b->timer[i].emitted >= b->timer[i].pulses)
				b->timer[i].started = 0;
		} else if (i > 0) {
			double rate = i == 1 ? in.tclka : in.tclkb;
			b->timer[i].count += (b->timer[i].mode == TIMER_COUNT_2PHASE ? rate : fabs(rate)) * dt;
		}
	}
}

/* ---- boards and handles --------------------------------------------------------------------- */

static struct board *find_board(int number, const char *address)
{
	int i, free_slot = -1;
	for (i = 0; i < MAX_BOARDS; i++) {
		struct board *b = boards[i];
		if (b == NULL) {
			if (free_slot < 0)
				free_slot = i;
		} else if (b->number == number && strcmp(b->address, address) == 0) {
			return b;
		}
	}
	if (free_slot < 0 || (boards[free_slot] = calloc(1, sizeof(struct board))) == NULL)
		return NULL;
	boards[free_slot]->number = number;
	boards[free_slot]->last = now();
	memset(boards[free_slot]->flash, 0xFF, FLASH_BYTES);
	reset_counters(boards[free_slot]);
	strcpy(boards[free_slot]->address, address);
	return boards[free_slot];
}

static intptr_t new_handle(struct board *b)
{
	intptr_t h;
	for (h = 1; h <= MAX_HANDLES; h++) {
		if (handles[h] == NULL) {
			handles[h] = b;
			return h;
		}
	}
	return 0;
}

/* The VB wrapper passes some handles as a 32-bit Integer, so only the low 32 bits count. */
static struct board *board_of(intptr_t h)
{
	int n = (int)h;
	return (n >= 1 && n <= MAX_HANDLES) ? handles[n] : NULL;
}

static int valid_ipv4(const char *s)
{
	int part, digits, value;
	for (part = 0; part < 4; part++) {
		if (part > 0 && *s++ != '.')
			return 0;
		for (digits = 0, value = 0; *s >= '0' && *s <= '9'; s++, digits++)
			value = value * 10 + (*s - '0');
		if (digits < 1 || digits > 3 || value > 255)
			return 0;
	}
	return *s == '\0';
}

uint32_t TWB_OpenA(intptr_t *phDev, const char *uuid, int number, uint32_t opt)
{
	struct board *b = NULL;
	trace_begin("TWB_OpenA");
	trace("number=%d opt=0x%08X", number, opt);
	(void)uuid;
	*phDev = 0;
	if (number >= 0 && number <= 0xFFFF)
		b = find_board(number, "");
	if (b == NULL || (*phDev = new_handle(b)) == 0)
		return trace_end(TW_DEVICE_NOT_FOUND);
	trace("h=%d", (int)*phDev);
	return trace_end(TW_OK);
}

uint32_t TWB_OpenByAddressA(intptr_t *phDev, const char *address, uint32_t opt)
{
	struct board *b = NULL;
	trace_begin("TWB_OpenByAddressA");
	trace("address=%s opt=0x%08X", address ? address : "(null)", opt);
	*phDev = 0;
	if (address != NULL && valid_ipv4(address))
		b = find_board(-1, address);
	if (b == NULL || (*phDev = new_handle(b)) == 0)
		return trace_end(TW_DEVICE_NOT_FOUND);
	trace("h=%d", (int)*phDev);
	return trace_end(TW_OK);
}

uint32_t TWB_Close(intptr_t h)
{
	trace_begin("TWB_Close");
	trace("h=%d", (int)h);
	if (board_of(h) == NULL)
		return trace_end(TW_INVALID_HANDLE);
	handles[(int)h] = NULL;
	return trace_end(TW_OK);
}

uint32_t TWB_Initialize(intptr_t h, uint32_t opt)
{
	struct board *b = board_of(h);
	trace_begin("TWB_Initialize");
	trace("h=%d opt=0x%08X", (int)h, opt);
	if (b == NULL)
		return trace_end(TW_INVALID_HANDLE);
	if (opt & INIT_PORT_DIR)
		b->dir_p4 = b->dir_pa = 0;
	if (opt & INIT_PORT_DATA)
		b->latch[REG_P4] = b->latch[REG_PA] = b->latch[REG_POUT] = 0;
	advance(b);
	if (opt & INIT_TIMER)
		reset_timers(b);
	if (opt & INIT_PC)
		reset_counters(b);
	if (opt & INIT_SCI)
		b->sci[0].length = b->sci[1].length = 0;
	return trace_end(TW_OK);
}

uint32_t TWB_BusEnableAddress(intptr_t h, int nbits)
{
	trace_begin("TWB_BusEnableAddress");
	trace("h=%d bits=%d", (int)h, nbits);
	if (board_of(h) == NULL)
		return trace_end(TW_INVALID_HANDLE);
	return trace_end(nbits >= 0 && nbits <= 24 ? TW_OK : TW_INVALID_PARAMETER);
}

/* ---- ports ---------------------------------------------------------------------------------- */

static int reg_of(uint32_t port)
{
	switch (port) {
	case PORT_P4: return REG_P4;
	case PORT_PA: return REG_PA;
	case PORT_DA0: return REG_DA0;
	case PORT_DA1: return REG_DA1;
	case PORT_USER_STATUS: return REG_USER_STATUS;
	case PORT_POUT: return REG_POUT;
	default: return -1;
	}
}

uint32_t TWB_PortWrite(intptr_t h, uint32_t port, int data, int mask)
{
	struct board *b = board_of(h);
	int r = reg_of(port);
	trace_begin("TWB_PortWrite");
	trace("h=%d port=0x%08X data=0x%02X mask=0x%02X", (int)h, port, data & 0xFF, mask & 0xFF);
	if (b == NULL)
		return trace_end(TW_INVALID_HANDLE);
	if (r < 0)
		return trace_end(TW_INVALID_PARAMETER);
	b->latch[r] = (unsigned char)((b->latch[r] & ~mask) | (data & mask));
	return trace_end(TW_OK);
}

uint32_t TWB_PortRead(intptr_t h, uint32_t port, unsigned char *data)
{
	struct board *b = board_of(h);
	struct inputs in;
	trace_begin("TWB_PortRead");
	trace("h=%d port=0x%08X", (int)h, port);
	if (b == NULL)
		return trace_end(TW_INVALID_HANDLE);
	read_inputs(&in);
	switch (port) {
	case PORT_P1: *data = (unsigned char)in.p1; break;
	case PORT_P2: *data = (unsigned char)in.p2; break;
	case PORT_P5: *data = (unsigned char)in.p5; break;
	case PORT_P4: *data = (unsigned char)((b->latch[REG_P4] & b->dir_p4) | (in.p4 & ~b->dir_p4)); break;
	case PORT_PA: *data = (unsigned char)((b->latch[REG_PA] & b->dir_pa) | (in.pa & ~b->dir_pa)); break;
	default:
		if (reg_of(port) < 0)
			return trace_end(TW_INVALID_PARAMETER);
		*data = b->latch[reg_of(port)];
	}
	trace("data=0x%02X", *data);
	return trace_end(TW_OK);
}

uint32_t TWB_PortSetDir(intptr_t h, uint32_t port, int dir)
{
	struct board *b = board_of(h);
	trace_begin("TWB_PortSetDir");
	trace("h=%d port=0x%08X dir=0x%02X", (int)h, port, dir & 0xFF);
	if (b == NULL)
		return trace_end(TW_INVALID_HANDLE);
	if (port == PORT_P4)
		b->dir_p4 = (unsigned char)dir;
	else if (port == PORT_PA)
		b->dir_pa = (unsigned char)dir;
	else
		return trace_end(TW_INVALID_PARAMETER);
	return trace_end(TW_OK);
}

uint32_t TWB_PortBWrite(intptr_t h, uint32_t port, const unsigned char *data, int n, int inc, int dma)
{
	struct board *b = board_of(h);
	int i;
	trace_begin("TWB_PortBWrite");
	trace("h=%d port=0x%08X n=%d inc=%d dma=%d", (int)h, port, n, inc, dma);
	trace_bytes("data", data, n);
	if (b == NULL)
		return trace_end(TW_INVALID_HANDLE);
	if (data == NULL || n < 0)
		return trace_end(TW_INVALID_PARAMETER);
	for (i = 0; i < n; i++)
		b->bus[(port + (inc ? (uint32_t)i : 0)) & 0xFFFF] = data[i];
	return trace_end(TW_OK);
}

/* ---- analog --------------------------------------------------------------------------------- */

uint32_t TWB_ADRead(intptr_t h, int ch, int *data)
{
	struct inputs in;
	double raw;
	trace_begin("TWB_ADRead");
	trace("h=%d ch=%d", (int)h, ch);
	if (board_of(h) == NULL)
		return trace_end(TW_INVALID_HANDLE);
	if (ch < 0 || ch > 3)
		return trace_end(TW_INVALID_PARAMETER);
	read_inputs(&in);
	raw = floor(in.ad[ch] / 5.0 * 65536.0);
	*data = raw < 0 ? 0 : raw > 65535 ? 65535 : (int)raw;
	trace("data=%d", *data);
	return trace_end(TW_OK);
}

double TWB_An16ToVolt(int data, uint32_t opt)
{
	(void)opt;
	trace_begin("TWB_An16ToVolt");
	trace("data=%d", data);
	trace_end(TW_OK);
	return data * 5.0 / 65536.0;
}

/* ---- timers --------------------------------------------------------------------------------- */

/* Checks the handle and the channel (0..2), and moves the board's counters on to now. */
static struct board *timer_board(intptr_t h, int ch, uint32_t *status)
{
	struct board *b = board_of(h);
	*status = b == NULL ? TW_INVALID_HANDLE : ch < 0 || ch > 2 ? TW_INVALID_PARAMETER : TW_OK;
	if (*status != TW_OK)
		return NULL;
	advance(b);
	return b;
}

uint32_t TWB_TimerSetMode(intptr_t h, int ch, int mode)
{
	uint32_t status;
	struct board *b;
	trace_begin("TWB_TimerSetMode");
	trace("h=%d ch=%d mode=%d", (int)h, ch, mode);
	if ((b = timer_board(h, ch, &status)) == NULL)
		return trace_end(status);
	if (mode < TIMER_DISABLE || mode > TIMER_COUNT_2PHASE)
		return trace_end(TW_INVALID_PARAMETER);
	b->timer[ch].mode = mode;
	b->timer[ch].started = 0;
	if (mode == TIMER_DISABLE)
		b->timer[ch].armed = 0;
	return trace_end(TW_OK);
}

uint32_t TWB_TimerSetPwm(intptr_t h, int ch, double *frequency, double *duty, double *phase)
{
	uint32_t status;
	struct board *b;
	trace_begin("TWB_TimerSetPwm");
	trace("h=%d ch=%d f=%g duty=%g phase=%g", (int)h, ch, *frequency, *duty, *phase);
	if ((b = timer_board(h, ch, &status)) == NULL)
		return trace_end(status);
	if (!(*frequency > 0) || !(*duty >= 0 && *duty <= 1) || !(*phase >= 0 && *phase < 1))
		return trace_end(TW_INVALID_PARAMETER);
	b->timer[ch].frequency = *frequency;
	b->timer[ch].duty = *duty;
	b->timer[ch].phase = *phase;
	return trace_end(TW_OK);
}

uint32_t TWB_TimerSetNumOfPulse(intptr_t h, int ch, uint32_t pulses)
{
	uint32_t status;
	struct board *b;
	trace_begin("TWB_TimerSetNumOfPulse");
	trace("h=%d ch=%d n=%u", (int)h, ch, pulses);
	if ((b = timer_board(h, ch, &status)) == NULL)
		return trace_end(status);
	b->timer[ch].armed = 1;
	b->timer[ch].pulses = pulses;
	b->timer[ch].emitted = 0;
	return trace_end(TW_OK);
}

uint32_t TWB_TimerReadNumOfPulse(intptr_t h, int ch, uint32_t *pulses)
{
	uint32_t status;
	struct board *b;
	double left;
	trace_begin("TWB_TimerReadNumOfPulse");
	trace("h=%d ch=%d", (int)h, ch);
	if ((b = timer_board(h, ch, &status)) == NULL)
		return trace_end(status);
	left = b->timer[ch].armed ? b->timer[ch].pulses - floor(b->timer[ch].emitted) : 0;
	*pulses = left > 0 ? (uint32_t)left : 0;
	trace("n=%u", *pulses);
	return trace_end(TW_OK);
}

uint32_t TWB_TimerStart(intptr_t h, int bits)
{
	uint32_t status;
	struct board *b;
	int i;
	trace_begin("TWB_TimerStart");
	trace("h=%d bits=0x%X", (int)h, bits);
	if ((b = timer_board(h, 0, &status)) == NULL)
		return trace_end(status);
	for (i = 0; i < 3; i++)
		if ((bits & (1 << i)) && b->timer[i].mode != TIMER_DISABLE) {
			b->timer[i].started = 1;
			b->timer[i].emitted = 0;
		}
	return trace_end(TW_OK);
}

uint32_t TWB_TimerReadStatus(intptr_t h, int *bits)
{
	uint32_t status;
	struct board *b;
	int i;
	trace_begin("TWB_TimerReadStatus");
	trace("h=%d", (int)h);
	if ((b = timer_board(h, 0, &status)) == NULL)
		return trace_end(status);
	for (*bits = 0, i = 0; i < 3; i++)
		if (b->timer[i].started)
			*bits |= 1 << i;
	trace("bits=0x%X", *bits);
	return trace_end(TW_OK);
}

uint32_t TWB_TimerSetLevel(intptr_t h, int bits)
{
	trace_begin("TWB_TimerSetLevel");
	trace("h=%d bits=0x%X", (int)h, bits);
	return trace_end(board_of(h) == NULL ? TW_INVALID_HANDLE : TW_OK);
}

uint32_t TWB_TimerReadCnt(intptr_t h, int ch, uint16_t *count)
{
	uint32_t status;
	struct board *b;
	trace_begin("TWB_TimerReadCnt");
	trace("h=%d ch=%d", (int)h, ch);
	if ((b = timer_board(h, ch, &status)) == NULL)
		return trace_end(status);
	*count = (uint16_t)((long long)trunc(b->timer[ch].count) & 0xFFFF);
	trace("count=%u", *count);
	return trace_end(TW_OK);
}

uint32_t TWB_TimerSetCnt(intptr_t h, int ch, int count)
{
	uint32_t status;
	struct board *b;
	trace_begin("TWB_TimerSetCnt");
	trace("h=%d ch=%d count=%d", (int)h, ch, count & 0xFFFF);
	if ((b = timer_board(h, ch, &status)) == NULL)
		return trace_end(status);
	b->timer[ch].count = count & 0xFFFF;
	return trace_end(TW_OK);
}

/* ---- pulse counters ------------------------------------------------------------------------- */

/* Checks the handle and the channel bits, and moves the board's counters on to now. */
static struct board *pc_board(intptr_t h, int bits, uint32_t *status)
{
	struct board *b = board_of(h);
	*status = b == NULL ? TW_INVALID_HANDLE : (bits & 0x36) == 0 || (bits & ~0x36) ? TW_INVALID_PARAMETER : TW_OK;
	if (*status != TW_OK)
		return NULL;
	advance(b);
	return b;
}

uint32_t TWB_PCSetMode(intptr_t h, int bits, int mode)
{
	uint32_t status;
	struct board *b;
	int i;
	trace_begin("TWB_PCSetMode");
	trace("h=%d bits=0x%02X mode=%d", (int)h, bits, mode);
	if ((b = pc_board(h, bits, &status)) == NULL)
		return trace_end(status);
	if (mode < 1 || mode > 5)
		return trace_end(TW_INVALID_PARAMETER);
	for (i = 0; i < 4; i++)
		if (bits & pc_bits[i])
			b->pc[i].mode = mode;
	return trace_end(TW_OK);
}

uint32_t TWB_PCStart(intptr_t h, int bits)
{
	uint32_t status;
	struct board *b;
	int i;
	trace_begin("TWB_PCStart");
	trace("h=%d bits=0x%02X", (int)h, bits);
	if ((b = pc_board(h, bits, &status)) == NULL)
		return trace_end(status);
	for (i = 0; i < 4; i++)
		if (bits & pc_bits[i])
			b->pc[i].started = 1;
	return trace_end(TW_OK);
}

uint32_t TWB_PCReadCnt(intptr_t h, int bits, int32_t *counts)
{
	uint32_t status;
	struct board *b;
	int i, n = 0;
	trace_begin("TWB_PCReadCnt");
	trace("h=%d bits=0x%02X", (int)h, bits);
	if ((b = pc_board(h, bits, &status)) == NULL)
		return trace_end(status);
	for (i = 0; i < 4; i++)
		if (bits & pc_bits[i]) {
			counts[n] = (int32_t)trunc(b->pc[i].count);
			trace("pc%d=%d", i, counts[n++]);
		}
	return trace_end(TW_OK);
}

uint32_t TWB_PCSetCnt(intptr_t h, int bits, int32_t count)
{
	uint32_t status;
	struct board *b;
	int i;
	trace_begin("TWB_PCSetCnt");
	trace("h=%d bits=0x%02X count=%d", (int)h, bits, count);
	if ((b = pc_board(h, bits, &status)) == NULL)
		return trace_end(status);
	for (i = 0; i < 4; i++)
		if (bits & pc_bits[i])
			b->pc[i].count = count;
	return trace_end(TW_OK);
}

/* ---- serial --------------------------------------------------------------------------------- */

/* The baud codes of the wrappers' SCI_BAUD, 300 to 38400 bps. */
static const int baud_codes[] = { 674, 592, 418, 336, 162, 80, 53, 40, 19 };

static struct board *sci_board(intptr_t h, int ch, uint32_t *status)
{
	struct board *b = board_of(h);
	*status = b == NULL ? TW_INVALID_HANDLE : ch < 0 || ch > 1 ? TW_INVALID_PARAMETER : TW_OK;
	return *status == TW_OK ? b : NULL;
}

uint32_t TWB_SCISetMode(intptr_t h, int ch, int mode, int baud)
{
	uint32_t status;
	struct board *b;
	size_t i;
	trace_begin("TWB_SCISetMode");
	trace("h=%d ch=%d mode=0x%02X baud=%d", (int)h, ch, mode, baud);
	if ((b = sci_board(h, ch, &status)) == NULL)
		return trace_end(status);
	if (mode & ~0x78)
		return trace_end(TW_INVALID_PARAMETER);
	for (i = 0; i < sizeof baud_codes / sizeof baud_codes[0] && baud_codes[i] != baud; i++)
		;
	if (i == sizeof baud_codes / sizeof baud_codes[0])
		return trace_end(TW_INVALID_BAUD_RATE);
	b->sci[ch].mode = mode;
	b->sci[ch].baud = baud;
	return trace_end(TW_OK);
}

uint32_t TWB_SCIWrite(intptr_t h, int ch, const unsigned char *data, int n)
{
	uint32_t status;
	struct board *b;
	trace_begin("TWB_SCIWrite");
	trace("h=%d ch=%d n=%d", (int)h, ch, n);
	trace_bytes("data", data, n);
	if ((b = sci_board(h, ch, &status)) == NULL)
		return trace_end(status);
	if (n < 0 || (n > 0 && data == NULL))
		return trace_end(TW_INVALID_PARAMETER);
	if (n > SCI_QUEUE - b->sci[ch].length)
		n = SCI_QUEUE - b->sci[ch].length;
	memcpy(b->sci[ch].queue + b->sci[ch].length, data, (size_t)n);
	b->sci[ch].length += n;
	return trace_end(TW_OK);
}

uint32_t TWB_SCIReadStatus(intptr_t h, int ch, unsigned char *line, int *waiting)
{
	uint32_t status;
	struct board *b;
	trace_begin("TWB_SCIReadStatus");
	trace("h=%d ch=%d", (int)h, ch);
	if ((b = sci_board(h, ch, &status)) == NULL)
		return trace_end(status);
	*line = 0;
	*waiting = b->sci[ch].length;
	trace("n=%d", *waiting);
	return trace_end(TW_OK);
}

uint32_t TWB_SCIRead(intptr_t h, int ch, unsigned char *data, int n, int *read)
{
	uint32_t status;
	struct board *b;
	trace_begin("TWB_SCIRead");
	trace("h=%d ch=%d n=%d", (int)h, ch, n);
	if ((b = sci_board(h, ch, &status)) == NULL)
		return trace_end(status);
	if (n < 0 || (n > 0 && data == NULL))
		return trace_end(TW_INVALID_PARAMETER);
	if (n > b->sci[ch].length)
		n = b->sci[ch].length;
	memcpy(data, b->sci[ch].queue, (size_t)n);
	memmove(b->sci[ch].queue, b->sci[ch].queue + n, (size_t)(b->sci[ch].length - n));
	b->sci[ch].length -= n;
	*read = n;
	trace_bytes("data", data, n);
	return trace_end(TW_OK);
}

/* ---- program and console -------------------------------------------------------------------- */

static uint32_t download(const char *name, intptr_t h, const char *file)
{
	struct board *b = board_of(h);
	FILE *f;
	trace_begin(name);
	trace("h=%d file=%s", (int)h, file ? file : "(null)");
	if (b == NULL)
		return trace_end(TW_INVALID_HANDLE);
	if (file == NULL || (f = fopen(file, "rb")) == NULL)
		return trace_end(TW_FILE_ERROR);
	fclose(f);
	b->program_loaded = 1;
	b->console_length = 0;
	return trace_end(TW_OK);
}

uint32_t TWB_ATFDownload(intptr_t h, const char *file, const char *reserve)
{
	(void)reserve;
	return download("TWB_ATFDownload", h, file);
}

uint32_t TWB_ATFDownloadA(intptr_t h, const char *file, const char *reserve)
{
	(void)reserve;
	return download("TWB_ATFDownloadA", h, file);
}

uint32_t TWB_ATFUserCommand(intptr_t h, int command, uint32_t param1, uint32_t param2, const unsigned char *data, int n)
{
	struct board *b = board_of(h);
	int done;
	trace_begin("TWB_ATFUserCommand");
	trace("h=%d command=%d param1=%u param2=%u n=%d", (int)h, command & 0xFFFF, param1, param2, n);
	trace_bytes("data", data, n);
	if (b == NULL)
		return trace_end(TW_INVALID_HANDLE);
	if (!b->program_loaded)
		return trace_end(TW_ATF_STATUS);
	if (n < 0 || (n > 0 && data == NULL))
		return trace_end(TW_INVALID_PARAMETER);
	done = (command & 0xFFFF) != 2 || n == LCD_BYTES;
	if (done && (command & 0xFFFF) == 2)
		memcpy(b->lcd, data, LCD_BYTES);
	if (b->console_length + 2 <= CONSOLE) {
		b->console[b->console_length++] = done ? 0 : 1;
		b->console[b->console_length++] = 0;
	}
	return trace_end(TW_OK);
}

uint32_t TWB_Read(intptr_t h, unsigned char *data, int n, int *read)
{
	struct board *b = board_of(h);
	trace_begin("TWB_Read");
	trace("h=%d n=%d", (int)h, n);
	if (b == NULL)
		return trace_end(TW_INVALID_HANDLE);
	if (n < 0 || (n > 0 && data == NULL))
		return trace_end(TW_INVALID_PARAMETER);
	if (b->console_length == 0)
		return trace_end(TW_TIMEOUT);
	if (n > b->console_length)
		n = b->console_length;
	memcpy(data, b->console, (size_t)n);
	memmove(b->console, b->console + n, (size_t)(b->console_length - n));
	b->console_length -= n;
	if (read != NULL)
		*read = n;
	trace_bytes("data", data, n);
	return trace_end(TW_OK);
}

/* ---- flash ---------------------------------------------------------------------------------- */

uint32_t TWB_FlashEraseBlk(intptr_t h, int block)
{
	struct board *b = board_of(h);
	trace_begin("TWB_FlashEraseBlk");
	trace("h=%d block=%d", (int)h, block);
	if (b == NULL)
		return trace_end(TW_INVALID_HANDLE);
	if (block < 0 || block >= FLASH_BYTES / FLASH_BLOCK)
		return trace_end(TW_INVALID_PARAMETER);
	memset(b->flash + block * FLASH_BLOCK, 0xFF, FLASH_BLOCK);
	return trace_end(TW_OK);
}

uint32_t TWB_FlashWrite(intptr_t h, uint32_t address, const unsigned char *data, int n)
{
	struct board *b = board_of(h);
	int i;
	trace_begin("TWB_FlashWrite");
	trace("h=%d address=0x%04X n=%d", (int)h, address, n);
	trace_bytes("data", data, n);
	if (b == NULL)
		return trace_end(TW_INVALID_HANDLE);
	if (n < 0 || (n > 0 && data == NULL))
		return trace_end(TW_INVALID_PARAMETER);
	if (address > FLASH_BYTES || (uint32_t)n > FLASH_BYTES - address)
		return trace_end(TW_FLASH_ERR_ADDRESS);
	for (i = 0; i < n; i++)
		if (b->flash[address + i] != 0xFF)
			return trace_end(TW_FLASH_ERR_NOT_ERASED);
	memcpy(b->flash + address, data, (size_t)n);
	return trace_end(TW_OK);
}
