#include "main.h"
#include <util/twi.h>
#include "i2c.h"

void I2C_INIT(void)
{
	TWSR = 0;
	TWBR = (unsigned char)((F_CPU / 100000UL - 16) / 2);
}

static unsigned char twi_wait(void)
{
	while (!(TWCR & (1 << TWINT)))
		;
	return TW_STATUS;
}

/* Returns 0 when the slave answered, 1 otherwise. */
unsigned char I2C_START(unsigned char address)
{
	unsigned char status;
	TWCR = (1 << TWINT) | (1 << TWSTA) | (1 << TWEN);
	status = twi_wait();
	if (status != TW_START && status != TW_REP_START)
		return 1;
	TWDR = address;
	TWCR = (1 << TWINT) | (1 << TWEN);
	status = twi_wait();
	return (status == TW_MT_SLA_ACK || status == TW_MR_SLA_ACK) ? 0 : 1;
}

unsigned char I2C_REP_START(unsigned char address)
{
	return I2C_START(address);
}

/* Repeats the start until the slave answers (it may be busy writing). */
void I2C_START_WAIT(unsigned char address)
{
	while (I2C_START(address))
		I2C_STOP();
}

void I2C_STOP(void)
{
	TWCR = (1 << TWINT) | (1 << TWEN) | (1 << TWSTO);
	while (TWCR & (1 << TWSTO))
		;
}

/* Returns 0 when the slave acknowledged the byte, 1 otherwise. */
unsigned char I2C_WRITE(unsigned char data)
{
	TWDR = data;
	TWCR = (1 << TWINT) | (1 << TWEN);
	return twi_wait() == TW_MT_DATA_ACK ? 0 : 1;
}

unsigned char I2C_READACK(void)
{
	TWCR = (1 << TWINT) | (1 << TWEN) | (1 << TWEA);
	twi_wait();
	return TWDR;
}

unsigned char I2C_READNAK(void)
{
	TWCR = (1 << TWINT) | (1 << TWEN);
	twi_wait();
	return TWDR;
}
