#include "main.h"
#include <util/twi.h>
#include "i2c_servo.h"

/* Its own I2C master, so the module works without the I2C module and beside it. */
static unsigned char twi_go(unsigned char control)
{
	TWCR = control | (1 << TWINT) | (1 << TWEN);
	while (!(TWCR & (1 << TWINT)))
		;
	return TW_STATUS;
}

static void twi_stop(void)
{
	TWCR = (1 << TWINT) | (1 << TWEN) | (1 << TWSTO);
	while (TWCR & (1 << TWSTO))
		;
}

static unsigned char board_start(unsigned char board, unsigned char read)
{
	if (TWBR == 0)
		TWBR = (unsigned char)((F_CPU / 100000UL - 16) / 2);
	twi_go(1 << TWSTA);
	TWDR = (board ? 0x22 : 0x20) | read;
	return twi_go(0) == (read ? TW_MR_SLA_ACK : TW_MT_SLA_ACK);
}

/* A command: its code, the servo's number on its board and a 16-bit value. */
static void command(unsigned char code, unsigned char servo, unsigned int value)
{
	unsigned char board = servo >= 18;
	if (board_start(board, 0)) {
		TWDR = code; twi_go(0);
		TWDR = servo - (board ? 18 : 0); twi_go(0);
		TWDR = value >> 8; twi_go(0);
		TWDR = value & 0xFF; twi_go(0);
	}
	twi_stop();
}

static unsigned char board_done(unsigned char board)
{
	unsigned char done = 0;
	if (board_start(board, 0)) {
		TWDR = 0x09; twi_go(0);
		if (board_start(board, 1)) {
			twi_go(0);
			done = TWDR;
		}
	}
	twi_stop();
	return done;
}

void I2C_SERVOSET(unsigned char servo, unsigned int position) { command(0x01, servo, position); }
void I2C_SERVOMIN(unsigned char servo, unsigned int position) { command(0x02, servo, position); }
void I2C_SERVOMAX(unsigned char servo, unsigned int position) { command(0x03, servo, position); }
void I2C_SERVONUTRALSET(unsigned char servo, unsigned int position) { command(0x04, servo, position); }
void I2C_SERVOSPEED(unsigned char servo, unsigned int speed) { command(0x05, servo, speed); }
void I2C_SERVOOFFSET(unsigned char servo, unsigned int offset) { command(0x06, servo, offset); }
void I2C_SERVOREVERSE(unsigned char servo, unsigned int reverse) { command(0x07, servo, reverse); }

/* 1 when every servo of the first board has reached its position. */
unsigned char I2C_SERVOEND(void) { return board_done(0) ? 1 : 0; }
unsigned char I2C_SERVOEND36(void) { return (board_done(0) && board_done(1)) ? 1 : 0; }

unsigned int I2C_SERVOGET(unsigned char servo)
{
	unsigned char board = servo >= 18;
	unsigned int position = 0;
	if (board_start(board, 0)) {
		TWDR = 0x08; twi_go(0);
		TWDR = servo - (board ? 18 : 0); twi_go(0);
		if (board_start(board, 1)) {
			twi_go(1 << TWEA);
			position = TWDR << 8;
			twi_go(0);
			position |= TWDR;
		}
	}
	twi_stop();
	return position;
}
