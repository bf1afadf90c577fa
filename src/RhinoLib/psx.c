#include "main.h"
#include <stdbool.h>
#include <util/delay.h>
#include "psx.h"

volatile unsigned char LJOYX = 128, LJOYY = 128, RJOYX = 128, RJOYY = 128;
volatile bool PSX_L1, PSX_R1, PSX_L2, PSX_R2, PSX_SL, PSX_ST, PSX_JL, PSX_JR;
volatile bool PSX_UP, PSX_DN, PSX_LF, PSX_RG, PSX_A, PSX_O, PSX_X, PSX_D;

/* Sends a byte, least significant bit first, and returns the byte read back. */
static unsigned char psx_byte(unsigned char out)
{
	unsigned char in = 0, bit;
	for (bit = 0; bit < 8; bit++) {
		if (out & (1 << bit))
			PORTB |= (1 << PB5);
		else
			PORTB &= ~(1 << PB5);
		PORTB &= ~(1 << PB7);
		_delay_us(5);
		if (PINB & (1 << PB6))
			in |= (1 << bit);
		PORTB |= (1 << PB7);
		_delay_us(5);
	}
	_delay_us(20);
	return in;
}

static void psx_command(const unsigned char *cmd, unsigned char len, unsigned char *reply)
{
	unsigned char i;
	PORTB &= ~(1 << PB4);
	_delay_us(20);
	for (i = 0; i < len; i++)
		reply[i] = psx_byte(cmd[i]);
	PORTB |= (1 << PB4);
	_delay_us(50);
}

void PSXINIT(void)
{
	static const unsigned char enter[] = {0x01, 0x43, 0x00, 0x01, 0x00};
	static const unsigned char analog[] = {0x01, 0x44, 0x00, 0x01, 0x03, 0x00, 0x00, 0x00, 0x00};
	static const unsigned char leave[] = {0x01, 0x43, 0x00, 0x00, 0x5A, 0x5A, 0x5A, 0x5A, 0x5A};
	unsigned char reply[9];

	DDRB |= (1 << PB4) | (1 << PB5) | (1 << PB7);
	DDRB &= ~(1 << PB6);
	PORTB |= (1 << PB4) | (1 << PB6) | (1 << PB7);
	/* Puts the controller in analog mode and locks it there. */
	psx_command(enter, sizeof enter, reply);
	psx_command(analog, sizeof analog, reply);
	psx_command(leave, sizeof leave, reply);
}

void PSXPOLL(void)
{
	static const unsigned char poll[] = {0x01, 0x42, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00};
	unsigned char r[9];

	psx_command(poll, sizeof poll, r);
	/* Buttons read 0 while pressed. */
	PSX_SL = !(r[3] & 0x01); PSX_JL = !(r[3] & 0x02); PSX_JR = !(r[3] & 0x04); PSX_ST = !(r[3] & 0x08);
	PSX_UP = !(r[3] & 0x10); PSX_RG = !(r[3] & 0x20); PSX_DN = !(r[3] & 0x40); PSX_LF = !(r[3] & 0x80);
	PSX_L2 = !(r[4] & 0x01); PSX_R2 = !(r[4] & 0x02); PSX_L1 = !(r[4] & 0x04); PSX_R1 = !(r[4] & 0x08);
	PSX_A = !(r[4] & 0x10); PSX_O = !(r[4] & 0x20); PSX_X = !(r[4] & 0x40); PSX_D = !(r[4] & 0x80);
	if (r[1] == 0x73) {
		RJOYX = r[5]; RJOYY = r[6]; LJOYX = r[7]; LJOYY = r[8];
	}
}
